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

            // The checksum covers everything except the two trailing checksum bytes, and it is
            // compared in the order it was received.
            GetCheckSum(data, 0, (uint)data.Length - 2, ref csData, 0);

            return (csData[0] == data[data.Length - 2] && csData[1] == data[data.Length - 1]);
        }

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
}
