/*
 * Pairs one distance with one intensity value; both fields are readonly, so a sample cannot change
 * once constructed.
 */
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    public class Reflection
    {
        private readonly Distance m_Distance;
        private readonly double m_Intensity;

        public Distance Distance { get { return m_Distance; } }
        public double Intensity { get { return m_Intensity; } }

        public Reflection(Distance distance, double intensity)
        {
            m_Distance = distance;
            m_Intensity = intensity;
        }
    }
}
