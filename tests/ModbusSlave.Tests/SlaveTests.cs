/*
 * Drives ModbusSlave in both RTU and ASCII framing through HandleRequest, with hand-built frames
 * and with master-built requests. Each slave starts from a table where row i holds di = (i
 * divisible by 3), coil = (i even), ir = i + 1000 and hr = i + 2000, so every expected reply
 * follows from the address alone. A request that gets no reply returns null.
 */
using System.Text;
using Xunit;

namespace Modbus.Tests
{
    public class SlaveTests
    {
        const byte ID = 17;

        static ModbusSlave NewSlave(bool ascii)
        {
            ModbusSlave slave = ascii ? (ModbusSlave)new ModbusSlaveASCII() : new ModbusSlaveRTU();
            slave.SlaveID = ID;
            for (uint i = 0; i < slave.GetDataRowCount(); i++)
            {
                // Row 10, for example, holds coil on, di off, ir 1010 = 0x03F2 and hr 2010 =
                // 0x07DA.
                slave.SetDataRow(i, new ModbusSlave.DataRow { di = i % 3 == 0, coil = i % 2 == 0, ir = (ushort)(i + 1000), hr = (ushort)(i + 2000) });
            }
            return slave;
        }

        /// <summary>
        /// Wraps the address and PDU in the checksum and framing of the chosen mode, so expected
        /// replies are built the same way as requests.
        /// </summary>
        static byte[] Frame(bool ascii, params byte[] data)
        {
            return ascii ? ModbusASCII.BuildMessage(data) : ModbusRTU.BuildMessage(data);
        }

        static byte[] Ask(ModbusSlave slave, bool ascii, params byte[] request)
        {
            return slave.HandleRequest(Frame(ascii, request));
        }

        [Theory, InlineData(false), InlineData(true)]
        public void AnswersFunctionsOneToSixFromItsTableAndWritesChangeIt(bool ascii)
        {
            ModbusSlave slave = NewSlave(ascii);

            // Coils 10..12 are on, off, on; discrete inputs 12..14 are on, off, off.
            Assert.Equal(Frame(ascii, ID, 1, 1, 0x05), Ask(slave, ascii, ID, 1, 0, 10, 0, 3));
            Assert.Equal(Frame(ascii, ID, 2, 1, 0x01), Ask(slave, ascii, ID, 2, 0, 12, 0, 3));
            // Holding registers 10 and 11 hold 2010 and 2011 and are sent high byte first; input
            // register 10 holds 1010.
            Assert.Equal(Frame(ascii, ID, 3, 4, 0x07, 0xDA, 0x07, 0xDB), Ask(slave, ascii, ID, 3, 0, 10, 0, 2));
            Assert.Equal(Frame(ascii, ID, 4, 2, 0x03, 0xF2), Ask(slave, ascii, ID, 4, 0, 10, 0, 1));

            // Writes echo the request: 0xFF00 turns a coil on, 0x0000 turns it off, and address
            // 0x0FFF is the last row, 4095.
            Assert.Equal(Frame(ascii, ID, 5, 0, 11, 0xFF, 0), Ask(slave, ascii, ID, 5, 0, 11, 0xFF, 0));
            Assert.True(slave.GetDataRow(11).coil);
            Assert.Equal(Frame(ascii, ID, 5, 0, 10, 0, 0), Ask(slave, ascii, ID, 5, 0, 10, 0, 0));
            Assert.False(slave.GetDataRow(10).coil);
            Assert.Equal(Frame(ascii, ID, 6, 0x0F, 0xFF, 0x12, 0x34), Ask(slave, ascii, ID, 6, 0x0F, 0xFF, 0x12, 0x34));
            Assert.Equal(0x1234, slave.GetDataRow(4095).hr);
            Assert.Null(slave.LastStatus);
        }

        [Fact]
        public void MasterRequestsAreTheFramesTheSlaveAccepts()
        {
            Assert.Equal(new byte[] { 1, 3, 0, 0, 0, 10, 0xC5, 0xCD }, new ModbusMasterRTU().GetFnRequest("1", 3, "0", "10"));
            Assert.Equal(":010300000001FB\r\n", Encoding.ASCII.GetString(new ModbusMasterASCII().GetFnRequest("1", 3, "0", "1")));

            foreach (bool ascii in new[] { false, true })
            {
                ModbusSlave slave = NewSlave(ascii);
                ModbusMaster master = ascii ? (ModbusMaster)new ModbusMasterASCII() : new ModbusMasterRTU();
                for (int fn = 1; fn <= 4; fn++)
                {
                    byte[] reply = slave.HandleRequest(master.GetFnRequest("17", fn, "100", "8"));
                    // In ASCII the function code's two hex digits follow the colon and the two
                    // address digits, so its low digit sits at index 4; in RTU the function code
                    // is byte 1.
                    Assert.Equal(ascii ? (byte)('0' + fn) : (byte)fn, reply[ascii ? 4 : 1]);
                }
                Assert.NotNull(slave.HandleRequest(master.GetFnRequest("17", 5, "11", "1")));
                Assert.True(slave.GetDataRow(11).coil);
                Assert.NotNull(slave.HandleRequest(master.GetFnRequest("17", 6, "7", "65535")));
                Assert.Equal(65535, slave.GetDataRow(7).hr);
            }
        }

        [Fact]
        public void ChecksumAndFramingErrorsGetNoReply()
        {
            ModbusSlave rtu = NewSlave(false);
            byte[] request = Frame(false, ID, 6, 0, 1, 0, 9);
            // Flipping a bit of the last CRC byte must make the slave drop the frame and leave a
            // status; the same frame with no CRC at all is dropped too, and register 1 keeps 2001.
            request[7] ^= 1;
            Assert.Null(rtu.HandleRequest(request));
            Assert.NotNull(rtu.LastStatus);
            Assert.Null(rtu.HandleRequest(new byte[] { ID, 6, 0, 1, 0, 9 }));
            Assert.Equal(2001, rtu.GetDataRow(1).hr);

            ModbusSlave ascii = NewSlave(true);
            // In turn: a wrong LRC, no leading colon, no line feed, CR and LF swapped, no PDU, and
            // nothing at all; only the frame ending in DF is accepted.
            foreach (string bad in new[] { ":110600010009DE\r\n", "110600010009DF\r\n", ":110600010009DF\r", ":110600010009DF\n\r", ":DF\r\n", "" })
            {
                Assert.Null(ascii.HandleRequest(Encoding.ASCII.GetBytes(bad)));
            }
            Assert.Equal(2001, ascii.GetDataRow(1).hr);
            Assert.NotNull(ascii.HandleRequest(Encoding.ASCII.GetBytes(":110600010009DF\r\n")));
            Assert.Equal(9, ascii.GetDataRow(1).hr);
        }

        [Theory, InlineData(false), InlineData(true)]
        public void AnswersOnlyItsOwnAddressButCarriesOutBroadcasts(bool ascii)
        {
            ModbusSlave slave = NewSlave(ascii);

            // A frame for another address gets no reply and causes no write, even with an
            // unsupported function that would otherwise draw an exception.
            Assert.Null(Ask(slave, ascii, ID + 1, 6, 0, 1, 0, 9));
            Assert.Null(Ask(slave, ascii, ID + 1, 7, 0, 1, 0, 9));
            Assert.Equal(2001, slave.GetDataRow(1).hr);

            // Address 0 is a broadcast: the write is carried out but never answered, and an
            // unsupported function gets no exception reply.
            Assert.Null(Ask(slave, ascii, 0, 6, 0, 1, 0, 9));
            Assert.Equal(9, slave.GetDataRow(1).hr);
            Assert.Null(Ask(slave, ascii, 0, 7, 0, 1, 0, 9));
        }

        /// <summary>
        /// Function 7 is unknown (code 1). Zero coils, 2001 inputs, 126 registers and a coil value
        /// other than 0xFF00 or 0x0000 are out of range (code 3). Registers 4090 + 10 run past row
        /// 4095, and address 0x1000 = 4096 lies past the table (code 2).
        /// </summary>
        [Theory]
        [InlineData(new byte[] { 7, 0, 0, 0, 1 }, 1)]
        [InlineData(new byte[] { 1, 0, 0, 0, 0 }, 3)]
        [InlineData(new byte[] { 2, 0, 0, 0x07, 0xD1 }, 3)]
        [InlineData(new byte[] { 3, 0, 0, 0, 126 }, 3)]
        [InlineData(new byte[] { 5, 0, 1, 0x12, 0x34 }, 3)]
        [InlineData(new byte[] { 3, 0x0F, 0xFA, 0, 10 }, 2)]
        [InlineData(new byte[] { 4, 0x10, 0x00, 0, 1 }, 2)]
        [InlineData(new byte[] { 6, 0x10, 0x00, 0, 1 }, 2)]
        public void BadRequestsGetTheirExceptionReply(byte[] pdu, byte exceptionCode)
        {
            foreach (bool ascii in new[] { false, true })
            {
                ModbusSlave slave = NewSlave(ascii);
                byte[] request = new byte[6];
                request[0] = ID;
                pdu.CopyTo(request, 1);

                // The reply carries the function code with 0x80 set and then the exception code;
                // row 1, which the coil-write case targets, must stay unchanged.
                Assert.Equal(Frame(ascii, ID, (byte)(pdu[0] | 0x80), exceptionCode), Ask(slave, ascii, request));
                Assert.NotNull(slave.LastStatus);
                Assert.Equal(NewSlave(ascii).GetDataRow(1), slave.GetDataRow(1));
            }
        }

        [Fact]
        public void PacksBitsLowestAddressFirstAndPadsTheLastByteWithZeros()
        {
            ModbusSlave slave = NewSlave(false);

            // Coils 0..9 alternate on/off: 0x55 then bits 8 (on) and 9 (off).
            Assert.Equal(Frame(false, ID, 1, 2, 0x55, 0x01), Ask(slave, false, ID, 1, 0, 0, 0, 10));
            // Discrete inputs 1..9: on at 3, 6 and 9.
            Assert.Equal(Frame(false, ID, 2, 2, 0x24, 0x01), Ask(slave, false, ID, 2, 0, 1, 0, 9));
            // The last six coils of the table (4090..4095) fit one byte.
            Assert.Equal(Frame(false, ID, 1, 1, 0x15), Ask(slave, false, ID, 1, 0x0F, 0xFA, 0, 6));
            // Discrete inputs 4090..4095 are on at 4092 and 4095, which are bits 2 and 5, giving
            // 0x24 again.
            Assert.Equal(Frame(false, ID, 2, 1, 0x24), Ask(slave, false, ID, 2, 0x0F, 0xFA, 0, 6));
        }
    }
}
