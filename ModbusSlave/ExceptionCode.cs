namespace Modbus
{
    /// <summary>
    /// Modbus exception codes, sent as the byte after the function code with its top bit set.
    /// </summary>
    static class ExceptionCode
    {
        public const byte ILLEGAL_FUNCTION = 1;
        public const byte ILLEGAL_DATA_ADDRESS = 2;
        public const byte ILLEGAL_DATA_VALUE = 3;
    }
}
