/*
 * Simulates a Modbus slave over an in-memory table of 4096 rows, each holding one discrete input,
 * coil, input register and holding register, and also builds master requests. HandleRequest first
 * turns a received frame into binary through the transport's GetData, then checks its length and
 * checksum and filters it by slave address. It then validates the function code, the count or
 * value and the address range, in that order, and runs the matching read or write against the
 * table. Replies and exception replies are built without a checksum and passed to the transport's
 * BuildMessage. LastStatus describes the latest request and is null after success or after a frame
 * meant for another slave.
 */
using System;

namespace Modbus
{
    /// <summary>
    /// Transport hooks. GetCheckSum writes the checksum of dataSize bytes from dataOffset into dest
    /// at destOffset and returns it. BuildMessage wraps a binary frame, from the address through
    /// the data, into a complete transport message with its checksum.
    /// </summary>
    abstract class Modbus
    {
        abstract protected uint GetCheckSum(byte[] data, uint dataOffset, uint dataSize, ref byte[] dest, uint destOffset);
        abstract protected byte[] BuildMessage(byte[] data);
    }

    abstract class ModbusSlave : Modbus
    {
		#region DataRow
		/// <summary>
		/// Rows are value copies, so changing a row returned by GetDataRow has no effect until it
		/// is passed back to SetDataRow.
		/// </summary>
		public struct DataRow
		{
			public bool di;
			public bool coil;
			public ushort ir;
			public ushort hr;
		}
		#endregion
		#region Constants
		/// <summary>
		/// Size of the table; the checks in ValidateDataAddress keep every read and write index
		/// below it.
		/// </summary>
		const uint REGISTER_COUNT = 4096;
		#endregion
        string lastStatus;
        /// <summary>
        /// Only the low 8 bits go into replies. The incoming address is a single byte, so a value
        /// above 255 is matched only by broadcasts.
        /// </summary>
        uint slaveID;
        private DataRow[] data = new DataRow[REGISTER_COUNT];

        public ModbusSlave()
        {
            // Because the seed is fixed, every instance on every run starts with the same
            // pseudo-random table.
            Random r = new Random(0);
            for (int i = 0; i < REGISTER_COUNT; i++)
            {
                data[i].di = r.Next() % 2 != 0;
                data[i].coil = r.Next() % 2 != 0;

                // r.Next() % 65535 is in 0..65534, so after the +1 each register starts in
                // 1..65535 and is never zero.
                data[i].ir = (ushort)((r.Next() % ushort.MaxValue) + 1);
                data[i].hr = (ushort)((r.Next() % ushort.MaxValue) + 1);
            }
        }

        /// <summary>
        /// Turns a raw received frame into binary bytes (address, PDU, checksum), or null when the
        /// framing is invalid.
        /// </summary>
        abstract protected byte[] GetData(byte[] data);
        /// <summary>
        /// True when the checksum at the end of the decoded frame matches the bytes before it.
        /// </summary>
        abstract protected bool CheckChecksum(byte[] data);
		/**
		 * Funkcja zwracająca ilość rejestrów (DI, COIL, IR, HR)
		 * */
		public uint GetDataRowCount()
		{
			return REGISTER_COUNT;
		}
		/**
		 * Funkjca zwracająca rejest o indeksie uIndex
		 * @param uIndex indeks rejestru
		 * @retunval struktura zawierająca rejestry o podanym indeksie
		 * */
		public DataRow GetDataRow(uint uIndex)
		{
			// uIndex must be below GetDataRowCount(); a larger index throws
			// IndexOutOfRangeException.
			return data[uIndex];
        }

        public void SetDataRow(uint uIndex, DataRow dr)
        {
            data[uIndex] = dr;
        }

        public string LastStatus
        {
            get
            {
                return lastStatus;
            }
        }

        public uint SlaveID
        {
            get
            {
                return slaveID;
            }
            set
            {
                slaveID = value;
            }
        }
        
        /// <summary>
        /// Returns the complete reply frame to send, or null when nothing must be sent. That covers
        /// bad framing or checksum, another slave's address, and any broadcast. A bad function,
        /// value or address gives a Modbus exception reply instead.
        /// </summary>
        public byte[] HandleRequest(byte[] frameData)
        {
            // The length floor of 7 covers the address, the function, four bytes of address and
            // value, and at least one checksum byte. It guarantees that the PDU below holds the
            // five bytes read from it.
            byte[] data = GetData(frameData);

            // Sprawdzenie sumy kontrolnej
            if (data == null || data.Length < 7 || !CheckChecksum(data))
            {
                lastStatus = "Błąd transmisji, niepoprawny CRC";
                return null;
            }
            // Sprawdzenie czy dane są skierowane do tego slave'a, adres 0 jest traktowany jako adres rozgłoszeniowy wszystkich urządzeń
            if (GetSlaveIDAddress(data) != 0 && GetSlaveIDAddress(data) != slaveID )
            {
                // A frame for another slave is ignored silently and clears the last status.
                lastStatus = null;
                return null;
            }
            // Rozgłoszenie jest wykonywane, ale nie dostaje żadnej odpowiedzi (także wyjątku)
            bool broadcast = GetSlaveIDAddress(data) == 0;

            // GetPDU drops the first and last byte. Only pdu[0] to pdu[4] are used: the function,
            // then the starting address and the count or value, each word big-endian.
            byte[] pdu = GetPDU(data);
            byte func = pdu[0];
            ushort addr = CombineWord(pdu, 1);
            ushort value = CombineWord(pdu, 3);

            // Sprawdzenie poprawności kodu funkcji
            if (!ValidateFunctionCode(func))
            {
                lastStatus = "Funkcja nieobsługiwana: " + func;
                return broadcast ? null : BuildMessage(BuildExceptionMessage(ExceptionCode.ILLEGAL_FUNCTION, func));
            }
            // Sprawdzenie czy dane pole wielkości rejestrów nie zawiera błędnej wartości
            if (!ValidateDataValue(func, value))
            {
                lastStatus = "Nieprawidłowa ilość użytych rejestrów";
                return broadcast ? null : BuildMessage(BuildExceptionMessage(ExceptionCode.ILLEGAL_DATA_VALUE, func));
            }
            // Sprawdzenie czy użyte rejestry/adres nie wykraczają poza rozmiar przechowywanych danych
            if (!ValidateDataAddress(func, addr, value))
            {
                lastStatus = "Nieprawidłowa adresacja rejestrów";
                return broadcast ? null : BuildMessage(BuildExceptionMessage(ExceptionCode.ILLEGAL_DATA_ADDRESS, func));
            }

            // ValidateFunctionCode and ExecuteFunction list the same six codes, so a frame is
            // always returned here.
            byte[] response = ExecuteFunction(func, addr, value);
            lastStatus = null;
            return broadcast ? null : BuildMessage(response);
        }

        private byte[] ReadCoils(ushort address, ushort regCount)
        {
            // Rounds up to whole bytes: 10 coils give 9 / 8 + 1 = 2 bytes, 8 coils give 1, and
            // 2000 coils give 250, which still fits the one-byte count.
            int byteCount = (regCount - 1) / 8 + 1;
            byte[] f = new byte[byteCount + 3];

            int fi = 0;

            // Reply layout is slave address, function code, byte count, then the packed bits; the
            // transport adds the checksum.
            f[fi++] = (byte)slaveID;
            f[fi++] = (byte)FunctionCode.READ_COILS;
            f[fi++] = (byte)(byteCount);          

            // Packs eight bits per byte, lowest address in bit 0; the unused bits of the last byte
            // stay zero.
            for (int i = address; fi < f.Length; fi++ )
            {
                byte b = 1;
                // The inner loop stops at address + regCount, so with 10 coils the second byte
                // receives only bits 0 and 1.
                for (int j = 0; j < 8 && i < address + regCount; j++ )
                {
                    f[fi] |= (byte)(data[i].coil ? b : 0);
                    b <<= 1;
                    i++;
                }
            }

            return f;
        }

        /// <summary>
        /// Same packing as ReadCoils, but taken from the di field.
        /// </summary>
        private byte[] ReadDiscreteInputs(ushort address, ushort regCount)
        {
            int byteCount = (regCount - 1) / 8 + 1;
            byte[] f = new byte[byteCount + 3];

            int fi = 0;

            f[fi++] = (byte)slaveID;
            f[fi++] = (byte)FunctionCode.READ_DISCRETE_INPUTS;
            f[fi++] = (byte)(byteCount);

            for (int i = address; fi < f.Length; fi++)
            {
                byte b = 1;
                for (int j = 0; j < 8 && i < address + regCount; j++)
                {
                    f[fi] |= (byte)(data[i].di ? b : 0);
                    b <<= 1;
                    i++;
                }
            }

            return f;
        }

        private byte[] ReadHoldingRegisters(ushort address, ushort regCount)
        {
            // Two bytes per register. The 125 limit in ValidateDataValue keeps this at most 250,
            // which fits the one-byte count.
            int byteCount = regCount * 2;
            byte[] f = new byte[byteCount + 3];

            int fi = 0;

            f[fi++] = (byte)slaveID;
            f[fi++] = (byte)FunctionCode.READ_HOLDING_REGISTERS;
            f[fi++] = (byte)(byteCount);

            
            // Each register is written high byte first. The loop ends when the frame is full,
            // which is after exactly regCount registers.
            for (int i = address; fi < f.Length; )
            {
                f[fi++] = (byte)(data[i].hr >> 8);
                f[fi++] = (byte)(data[i].hr & 0xFF);
                i++;
            }

            return f;
        }

        /// <summary>
        /// Same layout as ReadHoldingRegisters, but taken from the ir field.
        /// </summary>
        private byte[] ReadInputRegisters(ushort address, ushort regCount)
        {
            int byteCount = regCount * 2;
            byte[] f = new byte[byteCount + 3];

            int fi = 0;

            f[fi++] = (byte)slaveID;
            f[fi++] = (byte)FunctionCode.READ_INPUT_REGISTERS;
            f[fi++] = (byte)(byteCount);


            for (int i = address; fi < f.Length; )
            {
                f[fi++] = (byte)(data[i].ir >> 8);
                f[fi++] = (byte)(data[i].ir & 0xFF);
                i++;
            }

            return f;
        }

        /// <summary>
        /// The reply echoes the request's address and value.
        /// </summary>
        private byte[] WriteSingleCoil(ushort address, ushort value)
        {
            byte[] f = new byte[6];

            f[0] = (byte)slaveID;
            f[1] = (byte)FunctionCode.WRITE_SINGLE_COIL;
            f[2] = (byte)(address >> 8);
            f[3] = (byte)(address & 0xFF);
            f[4] = (byte)(value >> 8);
            f[5] = (byte)(value & 0xFF);

            // Only 0xFF00 turns the coil on; ValidateDataValue has already limited value to 0xFF00
            // or 0x0000.
            data[address].coil = value == 0xFF00;

            return f;
        }        

        /// <summary>
        /// Stores value unchanged in hr and echoes the request fields.
        /// </summary>
        private byte[] WriteSingleRegister(ushort address, ushort value)
        {
            byte[] f = new byte[6];

            f[0] = (byte)slaveID;
            f[1] = (byte)FunctionCode.WRITE_SINGLE_HOLDING_REGISTER;
            f[2] = (byte)(address >> 8);
            f[3] = (byte)(address & 0xFF);
            f[4] = (byte)(value >> 8);
            f[5] = (byte)(value & 0xFF);

            data[address].hr = value;

            return f;
        }

        private byte[] ExecuteFunction(byte fun, ushort addr, ushort value)
        {
            switch((FunctionCode)fun)
            {
                case FunctionCode.READ_COILS: 
                    return ReadCoils(addr, value);
                case FunctionCode.READ_DISCRETE_INPUTS:
                    return ReadDiscreteInputs(addr, value);
                case FunctionCode.READ_HOLDING_REGISTERS:
                    return ReadHoldingRegisters(addr, value);
                case FunctionCode.READ_INPUT_REGISTERS:
                    return ReadInputRegisters(addr, value);
                case FunctionCode.WRITE_SINGLE_COIL:
                    return WriteSingleCoil(addr, value);
                case FunctionCode.WRITE_SINGLE_HOLDING_REGISTER:
                    return WriteSingleRegister(addr, value);
                default:
                    return null;
            }
        }

        private bool ValidateFunctionCode(byte fun)
        {
            switch ((FunctionCode)fun)
            {
                case FunctionCode.READ_COILS:
                case FunctionCode.READ_DISCRETE_INPUTS:
                case FunctionCode.READ_HOLDING_REGISTERS:
                case FunctionCode.READ_INPUT_REGISTERS:
                case FunctionCode.WRITE_SINGLE_COIL:
                case FunctionCode.WRITE_SINGLE_HOLDING_REGISTER:
                    return true;
                default:
                    return false;
            }
        }

		private bool ValidateDataValue(byte fun, ushort value)
		{
			switch ((FunctionCode)fun)
			{
				case FunctionCode.READ_COILS:
				case FunctionCode.READ_DISCRETE_INPUTS:
					return (value > 0 && value <= 2000);
				case FunctionCode.READ_HOLDING_REGISTERS:
				case FunctionCode.READ_INPUT_REGISTERS:
					return (value > 0 && value <= 125);
				case FunctionCode.WRITE_SINGLE_COIL:
					// A single-coil write accepts only these two encodings for on and off; values
					// such as 0x00FF or 0x0001 get an illegal data value reply.
					return (value == 0xFF00 || value == 0x0000);
				case FunctionCode.WRITE_SINGLE_HOLDING_REGISTER:
					// 16-bit value
					return true;
				default:
					return false;
			}
		}

        private bool ValidateDataAddress(byte fun, ushort address, ushort value)
        {
            switch ((FunctionCode)fun)
            {
                case FunctionCode.READ_COILS:
                case FunctionCode.READ_DISCRETE_INPUTS:
                case FunctionCode.READ_HOLDING_REGISTERS:
                case FunctionCode.READ_INPUT_REGISTERS:
                    // Both the first and the last address of the range must lie inside the table.
                    // The sum is computed as int, so 4090 + 10 - 1 = 4099 fails instead of
                    // wrapping.
                    return (address >= 0 && address < REGISTER_COUNT) && (((address + value - 1) >= 0) && ((address + value - 1) < REGISTER_COUNT));
                case FunctionCode.WRITE_SINGLE_COIL:
                case FunctionCode.WRITE_SINGLE_HOLDING_REGISTER:
                    return (address >= 0 && address < REGISTER_COUNT);
                default:
                    return false;
            }
        }        

        /// <summary>
        /// Big-endian: bytes 0x12 and 0x34 give 0x1234.
        /// </summary>
        private ushort CombineWord(byte[] data, uint offset)
        {
            return (ushort)((data[offset] << 8) | data[offset + 1]);
        }

		/// <summary>
		/// Three bytes: slave address, function code with its high bit set, and exception code. For
		/// example, a rejected 0x07 comes back as 0x87. BuildMessage adds the checksum.
		/// </summary>
		private byte[] BuildExceptionMessage(byte ec, byte fun)
		{
			byte[] bRet = new byte[3];
			bRet[0] = (byte)slaveID;
			bRet[1] = (byte)(fun + 0x80);
			bRet[2] = ec;
			return bRet;
		}

        protected uint GetSlaveIDAddress(byte[] data)
        {
			return data[0];
        }

        /// <summary>
        /// Copies data[1] through data[Length - 2], so a 7-byte frame yields a 5-byte PDU.
        /// </summary>
        protected byte[] GetPDU(byte[] data)
        {
			byte[] pdu = new byte[data.Length - 2];

			for (uint i = 1; i < data.Length-1; i++ )
			{
				pdu[i - 1] = data[i];
			}

			return pdu;
        }
    }

    /// <summary>
    /// Builds request frames from user-entered strings and passes them through the transport's
    /// BuildMessage.
    /// </summary>
    abstract class ModbusMaster : Modbus
    {
        public ModbusMaster()
        {
        }

        /// <summary>
        /// address must parse to 0..255, and regOff and value to 0..65535; otherwise Parse throws
        /// FormatException or OverflowException. For an fn that matches no case, value is not
        /// parsed and bytes 4 and 5 stay zero.
        /// </summary>
        public byte[] GetFnRequest(string address, int fn, string regOff, string value)
        {
            byte[] req = new byte[6];

            req[0] = byte.Parse(address);
            req[1] = (byte)fn;

            ushort off = ushort.Parse(regOff);
            req[2] = (byte)(off >> 8);
            req[3] = (byte)(off & 0xFF);

            switch (fn)
			{
				case (int)FunctionCode.READ_COILS:
				case (int)FunctionCode.READ_DISCRETE_INPUTS:
				case (int)FunctionCode.READ_HOLDING_REGISTERS:
				case (int)FunctionCode.READ_INPUT_REGISTERS:
				case (int)FunctionCode.WRITE_SINGLE_HOLDING_REGISTER:
					{
						ushort val = ushort.Parse(value);
						req[4] = (byte)(val >> 8);
						req[5] = (byte)(val & 0xFF);
					}
					break;
				case (int)FunctionCode.WRITE_SINGLE_COIL:
					{
						ushort val = ushort.Parse(value);
						// Any nonzero value becomes 0xFF00 and zero becomes 0x0000, the only two
						// values the slave accepts.
						req[4] = (byte)(val == 0 ? 0x00 : 0xFF);
						req[5] = 0x00;
					}
					break;
			}

            return BuildMessage(req);
        }
    }
}
