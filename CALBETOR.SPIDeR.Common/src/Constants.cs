/*
 * Holds shared read-only values for the suite: a version number and fixed RGB colors for the two
 * alarm levels, the two event levels and faults.
 */
using System;
using System.Drawing;

namespace CALBETOR.SPIDeR.Common
{
    public static class Constants
    {
        public static readonly Version SPIDeRSuiteVersion = new Version(5, 6, 3);
        
        public static readonly Color Alarm1Color = Color.FromArgb(255, 0, 0);
        public static readonly Color Event1Color = Color.FromArgb(255, 225, 0);
        /// <summary>
        /// The second-level alarm and event colors use the same hues as the first level, but
        /// darker.
        /// </summary>
        public static readonly Color Alarm2Color = Color.FromArgb(175, 0, 0);
        public static readonly Color Event2Color = Color.FromArgb(175, 175, 0);
        public static readonly Color FaultColor = Color.FromArgb(13, 75, 208);
    }
}
