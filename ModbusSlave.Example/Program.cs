using System;
using System.IO.Ports;
using System.Windows.Forms;

namespace Modbus.Example
{
    /// <summary>
    /// Serves a Modbus slave on a serial port and shows its register table:
    /// ModbusSlave.Example.exe PORT [RTU|ASCII] [ADDRESS] [BAUD]
    /// (defaults RTU, address 1, 9600 baud; 8 data bits, no parity, one stop bit; in ASCII 7 data
    /// bits with Mark parity, as the program's Modbus terminal opens the line by default).
    /// </summary>
    class Program : IDataReceiveListener
    {
        readonly ModbusSlave slave;
        readonly SerialConnector connector;

        Program(ModbusSlave slave)
        {
            this.slave = slave;
            connector = new SerialConnector(this);
        }

        /// <summary>
        /// Takes what one poll of the port brought as one frame and sends the slave's reply, if any.
        /// </summary>
        public void DataReceivedEvent(byte[] data)
        {
            byte[] reply = slave.HandleRequest(data);
            if (reply != null)
            {
                connector.SendData(reply);
            }
        }

        [STAThread]
        static int Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("usage: ModbusSlave.Example.exe PORT [RTU|ASCII] [ADDRESS] [BAUD]");
                return 2;
            }
            bool ascii = args.Length > 1 && args[1].ToUpperInvariant() == "ASCII";
            ModbusSlave slave = ascii ? (ModbusSlave)new ModbusSlaveASCII() : new ModbusSlaveRTU();
            slave.SlaveID = args.Length > 2 ? uint.Parse(args[2]) : 1;

            Program program = new Program(slave);
            bool opened = program.connector.Open(args[0], args.Length > 3 ? int.Parse(args[3]) : 9600, ascii ? 7 : 8, StopBits.One, ascii ? Parity.Mark : Parity.None);
            Console.WriteLine(program.connector.GetLastStatus());
            if (!opened)
            {
                return 1;
            }

            Application.Run(new RegistersForm(slave));
            program.connector.Close();
            return 0;
        }
    }
}
