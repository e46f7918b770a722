namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Contains a set of information about the SPIDeR device. Includes laser, and temperature information.
    /// </summary>
    public class LaserStats
    {
        /// <summary>
        /// The current power of the laser in mA
        /// </summary>
        public double LaserCurrent_mA { get; set; }

        /// <summary>
        /// This value indicates the temperature of the laser in Celsius, as measured through a temperature sensor.
        /// </summary>
        public double LaserTemp_C { get; set; }

        /// <summary>
        /// This value indicates the temperature of the board in Celsius, as measured through a temperature sensor.
        /// </summary>
        public double BoardTemp_C { get; set; }
    }
}
