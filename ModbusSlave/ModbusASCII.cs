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

        /// <summary>
        /// A text frame is ':' followed by hex digit pairs and then CR LF; any other framing
        /// returns null, which HandleRequest reports as a transmission error.
        /// </summary>
        protected override byte[] GetData(byte[] asciiData)
        {           
            if (asciiData == null || asciiData.Length < 3 ||
                asciiData[0] != 0x3A  ||
                asciiData[asciiData.Length-2] != 0x0D || 
                asciiData[asciiData.Length-1] != 0x0A)
            {
                return null;
            }

            // Each byte takes two characters, after subtracting ':' and CR LF; e.g. 17 characters
            // give (17-3)/2 = 7 bytes.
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

            // The checksum covers all bytes but the last, which holds the received checksum.
            GetCheckSum(data, 0, (uint)data.Length - 1, ref csData, 0);
    
            // GetCheckSum writes the checksum as two hex characters, so they are turned back into
            // nibbles before comparing them with the single received byte.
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
}
