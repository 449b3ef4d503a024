/*
 * Adds the Modbus RTU transport, where frames travel as raw bytes. The slave's GetData therefore
 * passes them through unchanged, and both master and slave append or check a CRC-16 through the
 * shared ModbusRTU helpers. A frame is valid when the CRC of all bytes but the last two equals
 * those two bytes, low byte first.
 */
namespace Modbus
{
    class ModbusMasterRTU : ModbusMaster
    {
        public ModbusMasterRTU() : base()
        {
        }

        protected override byte[] BuildMessage(byte[] data)
        {
            return ModbusRTU.BuildMessage(data);
        }

        protected override uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            return ModbusRTU.GetCheckSum(data, dataOffset, dataSize, ref dest, destOffset);
        }
    }

    class ModbusSlaveRTU : ModbusSlave
    {
        public ModbusSlaveRTU() : base()
        {
        }

        protected override bool CheckChecksum(byte[] data)
        {
            byte[] csData = new byte[2];

            // Needs at least two bytes; HandleRequest only calls this for frames of seven or more.
            GetCheckSum(data, 0, (uint)data.Length - 2, ref csData, 0);

            return (csData[0] == data[data.Length - 2] && csData[1] == data[data.Length - 1]);
        }

        /// <summary>
        /// Received bytes are already binary; a null passes through and is rejected by
        /// HandleRequest.
        /// </summary>
        protected override byte[] GetData(byte[] data)
        {
            return data;
        }

        protected override byte[] BuildMessage(byte[] data)
        {
            return ModbusRTU.BuildMessage(data);
        }

        protected override uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            return ModbusRTU.GetCheckSum(data, dataOffset, dataSize, ref dest, destOffset);
        }
    }

    /// <summary>
    /// RTU framing: the binary frame followed by its CRC-16, low byte first.
    /// </summary>
    static class ModbusRTU
    {
        public static byte[] BuildMessage(byte[] data)
        {
            byte[] msg = new byte[data.Length + 2];

            data.CopyTo(msg, 0);
            // The CRC goes into the two bytes after the copied data, so 01 03 00 00 00 01 becomes
            // 01 03 00 00 00 01 84 0A.
            GetCheckSum(data, 0, (uint)data.Length, ref msg, (uint)data.Length);

            return msg;
        }

        /// <summary>
        /// CRC-16 (start 0xFFFF, reflected polynomial 0xA001) of dataSize bytes from dataOffset,
        /// written low byte first into dest at destOffset.
        /// </summary>
        public static uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset)
        {
            uint crc = 0xFFFF;

            for (uint i = dataOffset; i < dataOffset + dataSize; i++)
            {
                crc ^= data[i];
                for (int j = 0; j < 8; j++)
                {
                    // Shifts right one bit at a time and folds in 0xA001 whenever a 1 bit drops
                    // out.
                    crc = ((crc & 1) != 0) ? ((crc >> 1) ^ 0xA001) : (crc >> 1);
                }
            }

            dest[destOffset] = (byte)(crc & 0xFF);
            dest[destOffset + 1] = (byte)(crc >> 8);

            return crc;
        }
    }
}
