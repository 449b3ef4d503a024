namespace Modbus
{
    /// <summary>
    /// The Modbus function codes the slave answers and the master builds requests for.
    /// </summary>
    enum FunctionCode : byte
    {
        READ_COILS = 1,
        READ_DISCRETE_INPUTS = 2,
        READ_HOLDING_REGISTERS = 3,
        READ_INPUT_REGISTERS = 4,
        WRITE_SINGLE_COIL = 5,
        WRITE_SINGLE_HOLDING_REGISTER = 6
    }
}
