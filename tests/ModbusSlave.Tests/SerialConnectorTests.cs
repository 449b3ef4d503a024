/*
 * Exercises SerialConnector against a port that cannot be opened and against a socat
 * pseudo-terminal pair, with this class as the listener. The test writes a Modbus request into one
 * end and expects the connector, opened on the other end, to hand the request over and send a
 * reply back. The listener queues each buffer so the test thread can wait on it with a timeout,
 * and it records whether the calling thread was a background one.
 */
using System;
using System.Collections.Concurrent;
using System.Diagnostics;
using System.IO;
using System.IO.Ports;
using System.Threading;
using Xunit;

namespace Modbus.Tests
{
    public class SerialConnectorTests : IDataReceiveListener
    {
        readonly BlockingCollection<byte[]> received = new BlockingCollection<byte[]>();
        bool inBackground;

        void IDataReceiveListener.DataReceivedEvent(byte[] data)
        {
            inBackground = Thread.CurrentThread.IsBackground;
            received.Add(data);
        }

        /// <summary>
        /// Reads exactly count bytes, looping because one read may return fewer; each read gets
        /// five seconds, so a connector that never replies fails the test instead of hanging it.
        /// </summary>
        static byte[] ReadBytes(Stream stream, int count)
        {
            byte[] buffer = new byte[count];
            int read = 0;
            while (read < count)
            {
                var task = stream.ReadAsync(buffer, read, count - read);
                Assert.True(task.Wait(5000), "no reply on the line");
                read += task.Result;
            }
            return buffer;
        }

        [Fact]
        public void ReportsAPortItCannotOpen()
        {
            SerialConnector connector = new SerialConnector(this);
            // The path cannot exist, so Open must fail and leave a status naming the port.
            Assert.False(connector.Open("/nonexistent/COM99", 9600, 8, StopBits.One, Parity.None));
            Assert.Contains("COM99", connector.GetLastStatus());
        }

        // Runs test on a socat pseudo-terminal pair whose ends are port (for the connector) and
        // port + ".dev"; test gets the port and the socat process.
        static void OnALine(Action<string, Process> test)
        {
            // A fresh directory per call keeps link names from clashing between runs.
            string dir = Path.Combine(Path.GetTempPath(), "ptyline" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            string port = Path.Combine(dir, "COM7"), other = port + ".dev";
            Process socat = Process.Start(new ProcessStartInfo("socat",
                "pty,link=" + port + ",raw,echo=0 pty,link=" + other + ",raw,echo=0") { UseShellExecute = false });
            try
            {
                // socat creates the links asynchronously, so wait up to 100 × 50 ms = 5 s for
                // both; if they never appear the test still runs and fails on Open.
                for (int i = 0; i < 100 && !(File.Exists(port) && File.Exists(other)); i++)
                {
                    Thread.Sleep(50);
                }
                test(port, socat);
            }
            finally
            {
                // The line-loss test kills socat itself, so kill it only if it is still running,
                // and wait before deleting the directory.
                if (!socat.HasExited)
                {
                    socat.Kill();
                }
                socat.WaitForExit();
                Directory.Delete(dir, true);
            }
        }

        [Fact]
        public void OpensAPortHandsOverWhatArrivesOnABackgroundThreadSendsAndCloses()
        {
            OnALine((port, socat) =>
            {
                SerialConnector connector = new SerialConnector(this);
                Assert.True(connector.Open(port, 9600, 8, StopBits.One, Parity.None), connector.GetLastStatus());
                // A buffer size of 1 turns off FileStream buffering, so each Write reaches the
                // terminal at once.
                using (FileStream line = new FileStream(port + ".dev", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1))
                {
                    ModbusSlave slave = new ModbusSlaveRTU { SlaveID = 1 };
                    byte[] request = new ModbusMasterRTU().GetFnRequest("1", 3, "0", "1");
                    line.Write(request, 0, request.Length);
                    line.Flush();

                    byte[] data;
                    // The whole eight-byte request must arrive as one buffer, since the slave
                    // treats each buffer as a frame.
                    Assert.True(received.TryTake(out data, 5000), "nothing handed to the listener");
                    Assert.Equal(request, data);
                    Assert.True(inBackground, "the polling thread would keep the process alive");

                    byte[] reply = slave.HandleRequest(data);
                    connector.SendData(reply);
                    Assert.Equal(reply, ReadBytes(line, reply.Length));
                }
                Assert.True(connector.Close(), connector.GetLastStatus());
                Assert.False(connector.Close());
            });
        }

        [Fact]
        public void ReportsALineThatGoesAwayWhileReceiving()
        {
            OnALine((port, socat) =>
            {
                SerialConnector connector = new SerialConnector(this);
                Assert.True(connector.Open(port, 9600, 8, StopBits.One, Parity.None), connector.GetLastStatus());
                socat.Kill();
                socat.WaitForExit();
                // Losing the line is noticed by the polling thread rather than by a call, so poll
                // the status for up to 5 s until it carries the receive-error prefix.
                for (int i = 0; i < 100 && !connector.GetLastStatus().StartsWith("Blad"); i++)
                {
                    Thread.Sleep(50);
                }
                Assert.StartsWith("Blad przy odbiorze z portu " + port, connector.GetLastStatus());
                Assert.True(connector.Close(), connector.GetLastStatus());
            });
        }
    }
}
