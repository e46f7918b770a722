using System.Linq;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// This is the Distribution Box that ships with the FD508 SPIDeR
    /// </summary>
    public class FD508DistributionBox : DistributionBox
    {
        /// <summary>
        /// This Distribution Box has 8 ports: A, B, C, D, E, F, G, H
        /// </summary>
        public static string[] PortNames { get { return c_PortNames.ToArray(); } }
        /// <summary>
        /// The order matters: the index of each name sets that port's delay coil in the
        /// constructor.
        /// </summary>
        private static readonly string[] c_PortNames = new string[] { "A", "B", "C", "D", "E", "F", "G", "H" };
        /// <summary>
        /// One zone per port means the spacing rule is met by how the zones are spread over the
        /// ports.
        /// </summary>
        private const int MaxZonesPerPort = 1;
        private const double PortDistanceDifference_m = 20;

        public FD508DistributionBox()
        {
            for (int i  = 0; i < c_PortNames.Length; i++ )
            {
                string lblName = c_PortNames[i];
                // Each port adds 20 m more than the one before. Port A is 0 m and port H is 140 m.
                Distance lblDelay = Distance.FromMeters(i * PortDistanceDifference_m);
                m_Ports.Add(new PortInfo(lblName, lblDelay, MaxZonesPerPort));
            }
        }
    }

    /// <summary>
    /// This is the Distribution Box that ships with the FD504 SPIDeR
    /// </summary>
    public class FD504DistributionBox : DistributionBox
    {
        /// <summary>
        /// This Distribution Box has only 4 ports: A, B, C, D
        /// </summary>
        public static string[] PortNames { get { return c_PortNames.ToArray(); } }
        private static readonly string[] c_PortNames = new string[] { "A", "B", "C", "D" };
        private const int MaxZonesPerPort = 1;
        private const double PortDistanceDifference_m = 20;

        public FD504DistributionBox()
        {
            for (int i = 0; i < c_PortNames.Length; i++)
            {
                string lblName = c_PortNames[i];
                // Port A is 0 m and port D is 60 m.
                Distance lblDelay = Distance.FromMeters(i * PortDistanceDifference_m);
                m_Ports.Add(new PortInfo(lblName, lblDelay, MaxZonesPerPort));
            }
        }
    }

    /// <summary>
    /// This is the Distribution Box that ships with the DB32 SPIDeR
    /// </summary>
    public class DB32DistributionBox : DistributionBox
    {
        /// <summary>
        /// 4 ports of 8 zones each allow 32 zones in total.
        /// </summary>
        public const int MaxZonesPerPort = 8;
        private const double PortDistanceDifference_m = 25;
        private static readonly string[] c_PortNames = new string[] { "A", "B", "C", "D" };

        /// <summary>
        /// This Distribution Box has only 4 ports: A, B, C, D
        /// </summary>
        public static string[] PortNames { get { return c_PortNames.ToArray(); } }

        public DB32DistributionBox()
        {
            // Each zone assigned to this box loses 75 m of length when AssignZone runs.
            TestPortDelayCoil = Distance.FromMeters(75);
            for(int i = 0; i < PortNames.Length; i++)
            {
                string lblName = PortNames[i];
                // Port A is 0 m and port D is 75 m, in 25 m steps.
                Distance lblDelay = Distance.FromMeters(i * PortDistanceDifference_m);
                m_Ports.Add(new PortInfo(lblName, lblDelay, MaxZonesPerPort));
            }
        }
    }
}
