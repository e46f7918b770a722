using System;
using System.Collections.ObjectModel;
using System.Linq;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Passes progress and acquired values when the SPIDeR acquires Light Intensities.
    /// </summary>
    public class AcquiredReflectionGraphEventArgs : EventArgs
    {
        /// <summary>
        /// Returns the percent complete, expressed as a percentage in the form of 0.00 to 1.00
        /// </summary>
        public double Progress { get; private set; }

        /// <summary>
        /// Returns every light intensity value acquired to this point.
        /// </summary>
        public ReadOnlyCollection<Reflection> LightIntensities { get; private set; }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="lightIntensities">The set of acquired light intensities. Must at least contain an acquired intensity list from the smallest distance to largest distance.</param>
        /// <param name="progress">The progress of the acquisition process, in percent, expressed as a value between 0.00 and 1.00</param>
        public AcquiredReflectionGraphEventArgs(ReadOnlyCollection<Reflection> lightIntensities, double progress)
        {
            // The collection is kept as it was given. A read-only view over a list that is still
            // filling will show later additions too.
            this.LightIntensities = lightIntensities;
            this.Progress = progress;
        }
    }
}
