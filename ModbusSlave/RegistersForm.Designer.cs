namespace Modbus
{
	partial class RegistersForm
	{
		private System.ComponentModel.IContainer components = null;

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		private void InitializeComponent()
		{
			this.dgvRegisters = new System.Windows.Forms.DataGridView();
			this.discreteInput = new System.Windows.Forms.DataGridViewCheckBoxColumn();
			this.coils = new System.Windows.Forms.DataGridViewCheckBoxColumn();
			this.inputRegisters = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.holdingRegisters = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.bClose = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.dgvRegisters)).BeginInit();
			this.SuspendLayout();
			// 
			// dgvRegisters
			// 
			this.dgvRegisters.AllowUserToAddRows = false;
			this.dgvRegisters.AllowUserToDeleteRows = false;
			this.dgvRegisters.AllowUserToResizeRows = false;
			this.dgvRegisters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvRegisters.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.discreteInput,
            this.coils,
            this.inputRegisters,
            this.holdingRegisters});
			this.dgvRegisters.Location = new System.Drawing.Point(12, 12);
			this.dgvRegisters.MultiSelect = false;
			this.dgvRegisters.Name = "dgvRegisters";
			this.dgvRegisters.ReadOnly = true;
			this.dgvRegisters.Size = new System.Drawing.Size(508, 213);
			this.dgvRegisters.TabIndex = 0;
			// 
			// discreteInput
			// 
			this.discreteInput.HeaderText = "Direcrete Input";
			this.discreteInput.Name = "discreteInput";
			this.discreteInput.ReadOnly = true;
			this.discreteInput.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.discreteInput.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.discreteInput.Width = 105;
			// 
			// coils
			// 
			this.coils.HeaderText = "Coils";
			this.coils.Name = "coils";
			this.coils.ReadOnly = true;
			this.coils.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.coils.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			// 
			// inputRegisters
			// 
			this.inputRegisters.HeaderText = "Input Registers";
			this.inputRegisters.MaxInputLength = 5;
			this.inputRegisters.Name = "inputRegisters";
			this.inputRegisters.ReadOnly = true;
			this.inputRegisters.Width = 110;
			// 
			// holdingRegisters
			// 
			this.holdingRegisters.HeaderText = "Holding Registers";
			this.holdingRegisters.MaxInputLength = 5;
			this.holdingRegisters.Name = "holdingRegisters";
			this.holdingRegisters.ReadOnly = true;
			this.holdingRegisters.Width = 115;
			// 
			// bClose
			// 
			this.bClose.Location = new System.Drawing.Point(445, 231);
			this.bClose.Name = "bClose";
			this.bClose.Size = new System.Drawing.Size(75, 23);
			this.bClose.TabIndex = 1;
			this.bClose.Text = "Zamknij";
			this.bClose.UseVisualStyleBackColor = true;
			this.bClose.Click += new System.EventHandler(this.bClose_Click);
			// 
			// RegistersForm
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(532, 266);
			this.Controls.Add(this.bClose);
			this.Controls.Add(this.dgvRegisters);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "RegistersForm";
			this.ShowInTaskbar = false;
			this.Text = "Rejestry";
			this.TopMost = true;
			((System.ComponentModel.ISupportInitialize)(this.dgvRegisters)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private System.Windows.Forms.DataGridView dgvRegisters;
		private System.Windows.Forms.Button bClose;
		private System.Windows.Forms.DataGridViewCheckBoxColumn discreteInput;
		private System.Windows.Forms.DataGridViewCheckBoxColumn coils;
		private System.Windows.Forms.DataGridViewTextBoxColumn inputRegisters;
		private System.Windows.Forms.DataGridViewTextBoxColumn holdingRegisters;
	}
}
