/*
 * Adds the Modbus ASCII transport as a master and a slave, both of which send checksum and message
 * building to the shared ModbusASCII helpers. Outgoing frames are encoded by BuildMessage as hex
 * text between ':' and CR LF. Incoming frames are decoded back into bytes by the slave's GetData,
 * and CheckChecksum then verifies them against their trailing LRC byte.
 */
namespace Modbus
{
    class ModbusMasterASCII : ModbusMaster
    {
        public ModbusMasterASCII() : base()
        {
        }

        protected override byte[] BuildMessage(byte[] data)
        {
            return ModbusASCII.BuildMessage(data);
        }

        protected override uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            return ModbusASCII.GetCheckSum(data, dataOffset, dataSize, ref dest, destOffset);
        }
    }

    class ModbusSlaveASCII : ModbusSlave
    {
        public ModbusSlaveASCII() : base()
        {
        }

        protected override byte[] GetData(byte[] asciiData)
        {           
            // A frame must start with ':' (0x3A) and end with CR LF (0x0D 0x0A). Anything else
            // yields null, which HandleRequest reports as a transmission error.
            if (asciiData == null || asciiData.Length < 3 ||
                asciiData[0] != 0x3A  ||
                asciiData[asciiData.Length-2] != 0x0D || 
                asciiData[asciiData.Length-1] != 0x0A)
            {
                return null;
            }

            // Two hex characters make one byte between the three framing characters, and an odd
            // leftover character is dropped. For example, ':010300000001FB' followed by CR LF is
            // 17 characters and decodes to 7 bytes, the last being the LRC.
            byte[] data = new byte[((asciiData.Length - 3) / 2)];

            uint j = 1;

            for (uint i = 0; i < data.Length; i++ )
            {
                data[i] = (byte)(ModbusASCII.getHalfByteFromASCIIChar(asciiData[j++]) << 4);
                data[i] |= ModbusASCII.getHalfByteFromASCIIChar(asciiData[j++]);                
            }

            return data;
        }

        protected override bool CheckChecksum(byte[] data)
        {
            byte[] csData = new byte[2];

            // Recomputes the LRC over every byte but the last. It comes back as two hex
            // characters, which are turned into a byte again before the comparison.
            GetCheckSum(data, 0, (uint)data.Length - 1, ref csData, 0);
    
            csData[0] = ModbusASCII.getHalfByteFromASCIIChar(csData[0]);
            csData[1] = ModbusASCII.getHalfByteFromASCIIChar(csData[1]);

            return (data[data.Length - 1] == ((csData[0] << 4) | csData[1]));
        }

        protected override byte[] BuildMessage(byte[] data)
        {
            return ModbusASCII.BuildMessage(data);
        }

        protected override uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            return ModbusASCII.GetCheckSum(data, dataOffset, dataSize, ref dest, destOffset);
        }
    }

    /// <summary>
    /// ASCII framing: ':' followed by each byte as two hex characters, the LRC as two more, then
    /// CR LF.
    /// </summary>
    static class ModbusASCII
    {
        public static byte[] BuildMessage(byte[] data)
        {
            // Length is 2n + 5: the ':', two characters per byte, two LRC characters, then CR and
            // LF. After the loop j is 2n + 1, which is where the LRC goes.
            byte[] msg = new byte[data.Length * 2 + 5];
            uint j = 0;

            msg[j++] = 0x3A;
            foreach (byte b in data)
            {
                msg[j++] = GetASCIIChar(b >> 4);
                msg[j++] = GetASCIIChar(b & 0x0F);
            }
            GetCheckSum(data, 0, (uint)data.Length, ref msg, j);
            msg[j + 2] = 0x0D;
            msg[j + 3] = 0x0A;

            return msg;
        }

        /// <summary>
        /// LRC (two's complement of the byte sum) of dataSize bytes from dataOffset, written as two
        /// hex characters into dest at destOffset.
        /// </summary>
        public static uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            // The byte sum wraps modulo 256. For 01 03 00 00 00 01 the sum is 0x05 and the LRC is
            // 0xFB, written as 'F' 'B'.
            byte lrc = 0;

            for (uint i = dataOffset; i < dataOffset + dataSize; i++)
            {
                lrc += data[i];
            }
            lrc = (byte)(-lrc);

            dest[destOffset] = GetASCIIChar(lrc >> 4);
            dest[destOffset + 1] = GetASCIIChar(lrc & 0x0F);

            return lrc;
        }

        /// <summary>
        /// The value of one hex character ('0'-'9', 'A'-'F', 'a'-'f'); any other character gives 0.
        /// </summary>
        public static byte getHalfByteFromASCIIChar(byte c)
        {
            if (c >= '0' && c <= '9') return (byte)(c - '0');
            if (c >= 'A' && c <= 'F') return (byte)(c - 'A' + 10);
            if (c >= 'a' && c <= 'f') return (byte)(c - 'a' + 10);
            return 0;
        }

        private static byte GetASCIIChar(int halfByte)
        {
            // halfByte must be 0 to 15; callers pass b >> 4 or b & 0x0F of a byte, which always
            // are.
            return (byte)"0123456789ABCDEF"[halfByte];
        }
    }
}
