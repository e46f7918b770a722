/*
 * Parses one fixed 77-byte record. It copies 60 spectrum bins, reads two single-byte excess gains,
 * and reads 16-bit integrator, status and zone fields in the machine's byte order. The status word
 * is kept as flags, and each exposed flag is read through a bool property. CalculateAcousticPower
 * reduces the bins to a single sum.
 */
using System;

namespace CALBETOR.SPIDeR.Common
{
    public class Spec2Data
    {
        /// <summary>
        /// Same value as c_MaxOffset in RealtimeAcousticPowerQueue.
        /// </summary>
        public const int MaxAcousticPower = 15240;

        private const int c_RawSpec2DataSize = 77;
        private const int c_NumberOfBins = 60;
        private const int c_BinsOffset = 0;
        private const int c_ExcessGain1Offset = 62;
        private const int c_ExcessGain2Offset = 63;
        private const int c_StatusOffset = 72;
        private const int c_Integrator1Offset = 67;
        private const int c_Integrator2Offset = 69;
        private const int c_ZoneIndexOffset = 74;

        private readonly StatusFlags m_Status;

        public Spec2Data(byte[] rawSpec2Data)
        {
            if (rawSpec2Data == null)
            {
                throw new ArgumentNullException();
            }

            // The 16-bit field at offset 74 ends at the last byte, index 76, so every read stays
            // in bounds once the length matches.
            if (rawSpec2Data.Length != c_RawSpec2DataSize) // 77
            {
                string message = String.Format("Unexpected spec2 data size of {0} bytes.", rawSpec2Data.Length);
                throw new ArgumentException(message);
            }

            Bins = new byte[c_NumberOfBins];
            // Copies bytes 0–59 into a new array, so Bins does not share storage with the input.
            Buffer.BlockCopy(rawSpec2Data, c_BinsOffset, Bins, 0, Bins.Length);

            // Bytes 72–73 become the status bits tested by the bool properties below.
            m_Status = (StatusFlags)BitConverter.ToUInt16(rawSpec2Data, c_StatusOffset);
            ExcessGain1 = rawSpec2Data[c_ExcessGain1Offset];
            ExcessGain2 = rawSpec2Data[c_ExcessGain2Offset];
            Integrator1 = BitConverter.ToUInt16(rawSpec2Data, c_Integrator1Offset);
            Integrator2 = BitConverter.ToUInt16(rawSpec2Data, c_Integrator2Offset);
            // For example, a raw value of 0 is stored as ZoneIndex 1.
            ZoneIndex = BitConverter.ToUInt16(rawSpec2Data, c_ZoneIndexOffset);
            // convert 0 based index value to 1 based index value
            ZoneIndex += 1;
        }

        public byte[] Bins { get; private set; }
        /// <summary>
        /// Each property tests one bit; a status of 0x0011, for example, gives Event1 and Alarm1
        /// true and all others false.
        /// </summary>
        public bool Event1 { get { return m_Status.HasFlag(StatusFlags.Event1); } }
        public bool Event2 { get { return m_Status.HasFlag(StatusFlags.Event2); } }
        public bool Alarm1 { get { return m_Status.HasFlag(StatusFlags.Alarm1); } }
        public bool Alarm2 { get { return m_Status.HasFlag(StatusFlags.Alarm2); } }
        public bool SystemAlarmRelay { get { return m_Status.HasFlag(StatusFlags.Relay); } }
        public bool Fault { get { return m_Status.HasFlag(StatusFlags.Fault); } }
        public bool SystemTamper { get { return m_Status.HasFlag(StatusFlags.Tamper); } }
        public int Integrator1 { get; private set;}
        public int Integrator2 { get; private set;}
        public int ZoneIndex { get; private set; }

        public int ExcessGain1 { get; private set; }
        public int ExcessGain2 { get; private set; }

        // 
        // Public methods
        // 
        public int CalculateAcousticPower()
        {
            int acousticPower = 0;

            for (int binIndex = 0; binIndex < Bins.Length; binIndex++)
            {
                acousticPower += Bins[binIndex];
            }

            return acousticPower;
        }

        /// <summary>
        /// Only Event1, Event2, Alarm1, Alarm2, Relay, Fault and Tamper are exposed by properties;
        /// the other bits are parsed but not read.
        /// </summary>
        [Flags]
        private enum StatusFlags : ushort
        {
            None = 0,
            Event1 = 1 << 0,
            Event2 = 1 << 1,
            Latched = 1 << 2,
            Shunted = 1 << 3,
            Alarm1 = 1 << 4,
            Alarm2 = 1 << 5,
            Reserved3 = 1 << 6,
            Reserved4 = 1 << 7,
            Windy = 1 << 8,
            Tamper = 1 << 9,
            Relay = 1 << 10,
            Fault = 1 << 11,
            FaultLatched = 1 << 12,
            FaultShunted = 1 << 13,
            Reserved7 = 1 << 14,
            Reserved8 = 1 << 15,
        };
    }
}
