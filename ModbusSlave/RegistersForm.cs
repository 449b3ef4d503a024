/*
 * Dialog that shows the slave's table in a read-only grid, one row per register index with its
 * discrete input, coil, input register and holding register. It is filled once at construction and
 * does not refresh.
 */
using System;
using System.Windows.Forms;

namespace Modbus
{
	partial class RegistersForm : Form
	{
        ModbusSlave slave;

        public RegistersForm(ModbusSlave modbusSlave)
		{
			InitializeComponent();

            this.slave = modbusSlave;

            for (uint i = 0; i < slave.GetDataRowCount(); i++)
            {
                ModbusSlave.DataRow dr = slave.GetDataRow(i);
                dgvRegisters.Rows.Add(dr.di, dr.coil, dr.ir, dr.hr);
            }
        }

        private void bClose_Click(object sender, EventArgs e)
		{
            Close();
        }
	}
}
