using System;
using System.IO;
using System.Runtime.InteropServices;
using Microsoft.Win32.SafeHandles;

namespace CALBETOR.Utilities.IO.Serial
{
    /// <summary>
    /// Prepares a serial port before SerialPort opens it. On Windows a port whose driver has
    /// "abort on error" set stops every read and write after one line error until the error is
    /// cleared, which SerialPort never does; this clears that flag. Other platforms have no such
    /// state, so nothing is done there.
    /// </summary>
    public static class SerialPortFixer
    {
        private const int AbortOnErrorBit = 14;

        public static void Execute(string portName)
        {
            if (Environment.OSVersion.Platform != PlatformID.Win32NT) return;

            // GENERIC_READ | GENERIC_WRITE, no sharing, OPEN_EXISTING.
            using (var handle = CreateFile(@"\\.\" + portName, 0xC0000000, 0, IntPtr.Zero, 3, 0, IntPtr.Zero))
            {
                if (handle.IsInvalid) throw new IOException(string.Format("Cannot open serial port '{0}'", portName), Marshal.GetHRForLastWin32Error());

                var dcb = new Dcb();
                dcb.DCBlength = (uint)Marshal.SizeOf(typeof(Dcb));
                if (!GetCommState(handle, ref dcb)) throw new IOException("GetCommState failed", Marshal.GetHRForLastWin32Error());

                dcb.Flags &= ~(1u << AbortOnErrorBit);
                if (!SetCommState(handle, ref dcb)) throw new IOException("SetCommState failed", Marshal.GetHRForLastWin32Error());
            }
        }

        [StructLayout(LayoutKind.Sequential)]
        private struct Dcb
        {
            public uint DCBlength;
            public uint BaudRate;
            public uint Flags;
            public ushort wReserved;
            public ushort XonLim;
            public ushort XoffLim;
            public byte ByteSize;
            public byte Parity;
            public byte StopBits;
            public byte XonChar;
            public byte XoffChar;
            public byte ErrorChar;
            public byte EofChar;
            public byte EvtChar;
            public ushort wReserved1;
        }

        [DllImport("kernel32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern SafeFileHandle CreateFile(string fileName, uint desiredAccess, int shareMode, IntPtr securityAttributes, int creationDisposition, int flagsAndAttributes, IntPtr templateFile);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool GetCommState(SafeFileHandle handle, ref Dcb dcb);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool SetCommState(SafeFileHandle handle, ref Dcb dcb);
    }
}
