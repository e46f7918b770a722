using System;
using System.IO.Ports;
using System.Linq;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// This static class contains a set of extension methods for serial port. 
    /// </summary>
    public static class SerialPortExtensions
    {
        private static byte[] ReadDataBytes(SerialPort serialPort, int numBytes, bool dataIsLittleEndian)
        {
            // Note: the BitConverter follows the endianness of the machine rather than a preset endianness.
            //       Thus, if the machine is "little endian" and the data is "big endian", or vice versa,
            //       then we must reverse the data order.
            byte[] dataBytes = new byte[numBytes];
            int startIndex = 0;
            int endIndex = numBytes;
            int incValue = 1;
            if (BitConverter.IsLittleEndian != dataIsLittleEndian)
            {
                // This fills the buffer from the end, so the bytes end up in the machine's order.
                // For big-endian data 0x01,0x02 on a little-endian machine, the buffer is
                // {0x02,0x01}.
                startIndex = numBytes -1;
                endIndex = -1;
                incValue = -1;
            }

            // The loop uses != so that it can count down as well as up. endIndex is always one
            // step past the last index filled.
            for (int i = startIndex; i != endIndex; i += incValue)
            {
                // This blocks for each byte. ReadByte returns -1 at end of stream, and the cast
                // would store that as 0xFF.
                dataBytes[i] = (byte)serialPort.ReadByte();
            }

            return dataBytes;
        }

        /// <summary>
        /// Returns a signed 16bit integer from the serial port. Blocks
        /// until the read attempt is completed.
        /// </summary>
        /// <param name="serialPort">The serial port to read from</param>
        /// <param name="dataIsLittleEndian">Whether or not the data is in little endian format</param>
        /// <returns>A signed integer of 16 bits</returns>
        public static Int16 ReadInt16(this SerialPort serialPort, bool dataIsLittleEndian = true)
        {
            byte[] dataBytes = ReadDataBytes(serialPort, 2, dataIsLittleEndian);

            return BitConverter.ToInt16(dataBytes, 0);
        }

        /// <summary>
        /// Returns an unsigned 16bit integer from the serial port/ Blocks 
        /// until the read attempt is completed.
        /// </summary>
        /// <param name="serialPort">The serial port to read from.</param>
        /// <param name="dataIsLittleEndian">Whether or not the data is in little endian format</param>
        /// <returns></returns>
        public static UInt16 ReadUInt16(this SerialPort serialPort, bool dataIsLittleEndian = true)
        {
            byte[] dataBytes = ReadDataBytes(serialPort, 2, dataIsLittleEndian);
            
            return BitConverter.ToUInt16(dataBytes, 0);
        }
    }
}
