/*
 * Checks that RegistersForm fills its grid from a copy of the slave's table taken when it opens. A
 * row written before opening shows up, a change made after Show does not, and the close button
 * disposes the form.
 */
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Modbus.Tests
{
    public class RegistersFormTests
    {
        /// <summary>
        /// Returns the values of every cell in the row in column order, so a whole row compares
        /// against di, coil, ir and hr in one assertion.
        /// </summary>
        static object[] Cells(DataGridView grid, int row)
        {
            return grid.Rows[row].Cells.Cast<DataGridViewCell>().Select(c => c.Value).ToArray();
        }

        [Fact]
        public void ListsTheTableAsItStoodWhenOpenedAndCloses()
        {
            ModbusSlave slave = new ModbusSlaveRTU();
            slave.SetDataRow(4095, new ModbusSlave.DataRow { di = true, coil = false, ir = 7, hr = 65535 });
            ModbusSlave.DataRow first = slave.GetDataRow(0);

            using (RegistersForm form = new RegistersForm(slave))
            {
                form.Show();
                slave.SetDataRow(0, new ModbusSlave.DataRow { di = !first.di, coil = !first.coil, ir = 1, hr = 1 });

                DataGridView grid = (DataGridView)form.Controls["dgvRegisters"];
                Assert.Equal(4096, grid.Rows.Count);
                Assert.Equal(new object[] { first.di, first.coil, first.ir, first.hr }, Cells(grid, 0));
                Assert.Equal(new object[] { true, false, (ushort)7, (ushort)65535 }, Cells(grid, 4095));

                ((Button)form.Controls["bClose"]).PerformClick();
                Assert.True(form.IsDisposed);
            }
        }
    }
}
