/*
 * Wraps a SerialPort for byte-level traffic. Open configures and opens the port, then starts a
 * background thread that polls every 50 ms and hands any bytes that have arrived to the
 * IDataReceiveListener. Close stops that thread before closing the port, and SendData writes from
 * the caller's thread. Errors from opening, closing and receiving are not thrown but recorded as
 * text readable through GetLastStatus. Open and Close return false on failure or when the port is
 * already in the requested state.
 */
using System;
using System.IO.Ports;
using System.Text;
using System.Threading;

namespace Modbus
{
    /// <summary>
    /// Receives each chunk read by the polling thread. A chunk holds whatever was buffered, so one
    /// frame may arrive split over several calls, or several frames may arrive in one.
    /// </summary>
    interface IDataReceiveListener
    {
        void DataReceivedEvent(byte[] data);
    }

    class SerialConnector
    {
        private SerialPort sp;
        private string lastStatus;

        /// <summary>
        /// Written by StopReceiving on the caller's thread and read by the polling loop.
        /// </summary>
        private bool bReceiving;
        private Thread transmissionThread;

        private IDataReceiveListener receiveHandler;

        public SerialConnector(IDataReceiveListener handler)
        {
            sp = new SerialPort();
            // A write that cannot finish within one second throws TimeoutException from SendData.
            sp.ReadTimeout = 1000;
            sp.WriteTimeout = 1000;

            receiveHandler = handler;
        }

        public string GetLastStatus()
        {
            return lastStatus;
        }

        public bool Open(string portName, int baudRate, int wordLength, StopBits stopBits, Parity parity)
        {
            if (!sp.IsOpen)
            {
                sp.PortName = portName;
                sp.BaudRate = baudRate;
                sp.DataBits = wordLength;
                sp.Parity = parity;
                sp.StopBits = stopBits;
                // Encoding only affects string reads and writes; the byte-array Read and Write
                // used here ignore it.
                sp.Encoding = Encoding.BigEndianUnicode;

                try
                {
                    sp.Open();
                }
                catch (Exception ex)
                {
                    lastStatus = "Blad przy otwieraniu portu " + portName + ": " + ex.Message;
                    return false;
                }

                bReceiving = true;
                // Polling runs on its own thread, so DataReceivedEvent is called off the UI thread
                // and handlers must marshal any control updates themselves.
                // Background, so the thread does not keep the process alive if Close is never called.
                transmissionThread = new Thread(Receive);
                transmissionThread.IsBackground = true;
                transmissionThread.Start();

                lastStatus = portName + " zostal otwarty";

                return true;
            }
            else
            {
                lastStatus = portName + " jest juz otwarty";
                return false;
            }
        }

        public bool Close()
        {
            if (sp.IsOpen)
            {
                try
                {
                    // Polling stops first so the thread is not reading from the port while it
                    // closes.
                    StopReceiving();
                    sp.Close();
                }
                catch (Exception ex)
                {
                    lastStatus = "Blad przy zamykaniu portu " + sp.PortName + ": " + ex.Message;
                    return false;
                }

                lastStatus = sp.PortName + " zostal zamkniety";

                return true;
            }
            else
            {
                lastStatus = sp.PortName + " jest juz zamkniety";
                return false;
            }
        }

        public void StopReceiving()
        {
            if (transmissionThread != null)
            {
                // Clears the flag, then spins until the thread's state is no longer Running. The
                // Background flag is masked off first, because IsBackground adds it to Running and
                // the state would otherwise never equal Running alone.
                bReceiving = false;

                while ((transmissionThread.ThreadState & ~ThreadState.Background) == ThreadState.Running) ;
            }
        }

        public void Receive()
        {
            // A port error or an exception from the listener ends the polling; GetLastStatus tells
            // why.
            try
            {
                while (bReceiving)
                {
                    if (sp.BytesToRead > 0)
                    {
                        // The buffer is sized to the bytes available at this moment, so Read does
                        // not wait for more data.
                        byte[] input = new byte[sp.BytesToRead];
                        sp.Read(input, 0, input.Length);
                        receiveHandler.DataReceivedEvent(input);
                    }

                    // Sets the polling interval, so delivery lags arrival by up to about 50 ms.
                    Thread.Sleep(50);
                }
            }
            catch (Exception ex)
            {
                lastStatus = "Blad przy odbiorze z portu " + sp.PortName + ": " + ex.Message;
            }
        }

        /// <summary>
        /// Exceptions from Write, such as a timeout, reach the caller.
        /// </summary>
        public void SendData(byte[] data)
        {
            Thread.BeginCriticalRegion();
            sp.Write(data, 0, data.Length);
            Thread.EndCriticalRegion();
        }
    }
}
