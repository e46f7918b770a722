/*
 * Holds one probe's identity (port, serial number, firmware and FPGA versions, manufacturing date,
 * model, zone count) and derives feature-support flags from DSPVersion; the copy constructor
 * copies all seven fields.
 */
using System;

namespace APUInterface
{
    /// <summary>
    /// Structure to hold APU data
    /// </summary>
    public class TS_APUinfo
    {
        public TS_APUinfo()
        {
        }

        public TS_APUinfo(TS_APUinfo original)
        {
            COM_port = original.COM_port;
            SerialNumber = original.SerialNumber;
            DSPVersion = original.DSPVersion;
            XLINXVersion = original.XLINXVersion;
            ManufDate = original.ManufDate;
            Model = original.Model;
            ZoneCount = original.ZoneCount;
        }

        /// <summary>
        /// True from version 2.7 upward except for any 2.8.x release: 2.7.5 gives true, 2.8.3 gives
        /// false, 2.9 gives true.
        /// </summary>
        public bool ZoneReorderingSupport
        {
            get
            {
                Version currentVersion = DSPVersion;
                bool bSupportedFor2_8 = (currentVersion >= new Version(2, 8)) && (currentVersion < new Version(2, 9));
                return (currentVersion >= new Version(2, 7)) && (!bSupportedFor2_8);
            }
        }

        public bool ResetFactorySupport
        {
            // Version 2.13 has no build part, so it compares below 2.13.41 and gives false, as
            // does 2.13.40.
            get { return DSPVersion >= new Version(2, 13, 41); }
        }

        public string COM_port;
        public string SerialNumber;
        public System.Version DSPVersion;
        public string XLINXVersion;
        public string ManufDate;
        public string Model;
        public string ZoneCount;

        public override string ToString()
        {
            return COM_port + ", S/N " + SerialNumber + ", FPGA " + XLINXVersion;
        }
    };
}
