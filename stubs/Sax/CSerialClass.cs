// Stand-in for the maker's Sax serial COM component (Sax.CSerialClass), which can't be had here:
// the members SpiderView and the FD400 stand-in call, over System.IO.Ports.SerialPort.
using System;
using System.Collections.Generic;
using System.IO.Ports;
using System.Threading;

namespace Sax
{
    /// <summary>
    /// One chunk of a stream started by Stream, with the ID that Stream was given.
    /// </summary>
    public delegate void _ISerialEvents_DataReadyEventHandler(object SaxData, int ID);

    public class CSerialClass
    {
        private const string Prompt = "\r\n>";
        private const int QueryTimeout = 2000;

        private readonly SerialPort m_Port = new SerialPort
        {
            BaudRate = 115200,
            Parity = Parity.None,
            DataBits = 8,
            StopBits = StopBits.One,
            ReadTimeout = 100,
            WriteTimeout = 500
        };
        private Thread m_Reader;
        private volatile bool m_Streaming;
        // Chunks already posted to the caller's thread are dropped once their stream has ended.
        private volatile int m_StreamNumber;

        /// <summary>
        /// Raised for every NumStreamBytes bytes of a stream, on the thread that called Stream
        /// when it has a synchronization context (the window's thread), as the component does.
        /// </summary>
        public event _ISerialEvents_DataReadyEventHandler DataReady;

        public object CommPort
        {
            get { return m_Port.PortName; }
            set { m_Port.PortName = Convert.ToString(value); }
        }

        public bool Open()
        {
            try
            {
                if (!m_Port.IsOpen)
                {
                    m_Port.Open();
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public void Close()
        {
            StopStream();
            if (m_Port.IsOpen)
            {
                m_Port.Close();
            }
        }

        /// <summary>
        /// Sends one line; a line end is added unless the text already has one. Any line ends a
        /// running stream on the unit.
        /// </summary>
        public void Write(string WriteStr)
        {
            StopStream();
            WriteLine(WriteStr);
        }

        /// <summary>
        /// Hands back the bytes received so far.
        /// </summary>
        public void Read(out object Bytes)
        {
            StopStream();
            byte[] bytes = new byte[m_Port.BytesToRead];
            int count = m_Port.Read(bytes, 0, bytes.Length);
            Array.Resize(ref bytes, count);
            Bytes = bytes;
        }

        /// <summary>
        /// Sends WriteStr and waits for LookupStr followed by the prompt. ReadBytes gets the bytes
        /// after LookupStr up to and with the prompt; after the timeout, what came after
        /// LookupStr so far, or no bytes when LookupStr never came.
        /// </summary>
        public void QueryText(string WriteStr, string LookupStr, out object ReadBytes)
        {
            StopStream();
            m_Port.DiscardInBuffer();
            WriteLine(WriteStr);

            List<byte> received = new List<byte>();
            int found = -1;
            DateTime deadline = DateTime.Now.AddMilliseconds(QueryTimeout);
            while (DateTime.Now < deadline)
            {
                int count = m_Port.BytesToRead;
                if (count == 0)
                {
                    Thread.Sleep(5);
                    continue;
                }
                byte[] chunk = new byte[count];
                Array.Resize(ref chunk, m_Port.Read(chunk, 0, count));
                received.AddRange(chunk);

                string text = Latin1(received);
                found = text.IndexOf(LookupStr, StringComparison.Ordinal);
                if (found >= 0 && text.IndexOf(Prompt, found + LookupStr.Length, StringComparison.Ordinal) >= 0)
                {
                    int start = found + LookupStr.Length;
                    int end = text.IndexOf(Prompt, start, StringComparison.Ordinal) + Prompt.Length;
                    ReadBytes = received.GetRange(start, end - start).ToArray();
                    return;
                }
            }
            ReadBytes = found < 0 ? new byte[0] : received.GetRange(found + LookupStr.Length, received.Count - found - LookupStr.Length).ToArray();
        }

        /// <summary>
        /// Sends WriteStr, which starts a stream on the unit, and raises DataReady with ID for
        /// every NumStreamBytes bytes that follow, until the next call on this port.
        /// </summary>
        public void Stream(string WriteStr, int NumStreamBytes, int ID)
        {
            // An empty line ends a running stream; its last bytes and the unit's replies so far
            // (a Write's prompt too) must not start the new stream's first chunk.
            StopStream();
            WriteLine("");
            Thread.Sleep(200);
            m_Port.DiscardInBuffer();
            WriteLine(WriteStr);

            SynchronizationContext context = SynchronizationContext.Current;
            int number = m_StreamNumber;
            m_Streaming = true;
            m_Reader = new Thread(() =>
            {
                byte[] chunk = new byte[NumStreamBytes];
                int have = 0;
                while (m_Streaming)
                {
                    try
                    {
                        have += m_Port.Read(chunk, have, NumStreamBytes - have);
                    }
                    catch (TimeoutException)
                    {
                        continue;
                    }
                    catch (Exception)
                    {
                        break;
                    }
                    if (have < NumStreamBytes)
                    {
                        continue;
                    }
                    byte[] data = chunk;
                    chunk = new byte[NumStreamBytes];
                    have = 0;
                    if (context == null)
                    {
                        Raise(data, ID);
                    }
                    else
                    {
                        context.Post(state => { if (number == m_StreamNumber) Raise(data, ID); }, null);
                    }
                }
            });
            m_Reader.IsBackground = true;
            m_Reader.Start();
        }

        private void Raise(byte[] data, int id)
        {
            _ISerialEvents_DataReadyEventHandler handler = DataReady;
            if (handler != null)
            {
                handler(data, id);
            }
        }

        private void StopStream()
        {
            if (m_Reader == null)
            {
                return;
            }
            m_Streaming = false;
            m_Reader.Join();
            m_Reader = null;
            m_StreamNumber++;
        }

        private void WriteLine(string text)
        {
            m_Port.Write(text.TrimEnd('\r', '\n') + "\r\n");
        }

        private static string Latin1(List<byte> bytes)
        {
            char[] chars = new char[bytes.Count];
            for (int i = 0; i < chars.Length; i++)
            {
                chars[i] = (char)bytes[i];
            }
            return new string(chars);
        }
    }
}
