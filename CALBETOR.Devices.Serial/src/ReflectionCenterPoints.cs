using System.Collections.Generic;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Contains a reference point, noise floor, and Reflection centerpoints. 
    /// </summary>
    public class ReflectionCenterPoints
    {
        /// <summary>
        /// Returns the Reflection Center of the Reference Zone.
        /// </summary>
        public Distance Reference { get; set; }
        /// <summary>
        /// Returns the Reflection Center of the Noise Floor Zone.
        /// </summary>
        public Distance NoiseFloor { get; set; }
        /// <summary>
        /// Returns a list of every Reflection Center Point that has been set for this device.
        /// </summary>
        public List<Distance> Points { get; set; }

        /// <summary>
        /// Constructor.
        /// </summary>
        public ReflectionCenterPoints()
        {
            // Points starts as an empty list, so callers can add to it at once. Reference and
            // NoiseFloor start at their default value.
            Points = new List<Distance>();
        }
    }
}
