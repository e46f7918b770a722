/*
 * A value type for cable lengths that wraps a double number of meters. All arithmetic, comparison,
 * equality and hashing work directly on that double.
 */
using System;
using System.Globalization;

namespace CALBETOR.Utilities.Units
{
    /// <summary>
    /// A length along the cable, held in meters. default(Distance) is zero.
    /// </summary>
    public struct Distance : IComparable<Distance>, IEquatable<Distance>
    {
        public static readonly Distance Zero = new Distance(0);

        private readonly double m_Meters;

        /// <summary>
        /// No checks: negative, infinite and NaN meters are all accepted.
        /// </summary>
        public Distance(double meters)
        {
            m_Meters = meters;
        }

        public static Distance FromMeters(double meters)
        {
            return new Distance(meters);
        }

        public double TotalMeters
        {
            get { return m_Meters; }
        }

        /// <summary>
        /// True when the two distances are at most <paramref name="tolerance"/> apart.
        /// </summary>
        public bool IsNear(Distance other, Distance tolerance)
        {
            // The tolerance is inclusive. Example: 10 m and 10.3 m differ by 0.3, so IsNear is
            // true with a 0.5 m tolerance and false with a 0.2 m one.
            return Math.Abs(m_Meters - other.m_Meters) <= tolerance.m_Meters;
        }

        public static Distance operator +(Distance a, Distance b) { return new Distance(a.m_Meters + b.m_Meters); }
        public static Distance operator -(Distance a, Distance b) { return new Distance(a.m_Meters - b.m_Meters); }
        public static bool operator <(Distance a, Distance b) { return a.m_Meters < b.m_Meters; }
        public static bool operator >(Distance a, Distance b) { return a.m_Meters > b.m_Meters; }
        public static bool operator <=(Distance a, Distance b) { return a.m_Meters <= b.m_Meters; }
        public static bool operator >=(Distance a, Distance b) { return a.m_Meters >= b.m_Meters; }
        /// <summary>
        /// This is an exact comparison of doubles, so 0.1 m + 0.2 m is not == 0.3 m; IsNear handles
        /// computed lengths. A NaN distance is unequal to everything, itself included, although
        /// CompareTo orders NaN below all other values.
        /// </summary>
        public static bool operator ==(Distance a, Distance b) { return a.m_Meters == b.m_Meters; }
        public static bool operator !=(Distance a, Distance b) { return a.m_Meters != b.m_Meters; }

        public int CompareTo(Distance other) { return m_Meters.CompareTo(other.m_Meters); }
        public bool Equals(Distance other) { return this == other; }
        public override bool Equals(object obj) { return obj is Distance && Equals((Distance)obj); }
        public override int GetHashCode() { return m_Meters.GetHashCode(); }

        public override string ToString()
        {
            // Uses the current culture, so 2.5 m reads "2,5 m" under a culture that writes
            // decimals with a comma.
            return string.Format(CultureInfo.CurrentCulture, "{0} m", m_Meters);
        }
    }
}
