using System;
using CALBETOR.Devices.Serial;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Model
{
    public static class BusinessRules
    {
        /// <summary>
        /// The oldest DSP firmware that has the center point map commands the wizard saves with
        /// (see SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion).
        /// </summary>
        private static readonly Version MinimumDSPVersion = new Version("2.7.1");

        /// <summary>
        /// Whether the wizard can work with this unit's firmware.
        /// </summary>
        public static bool IsAPUSupported(SPIDeRInfo apuInfo)
        {
            return apuInfo.DSPVersion != null && apuInfo.DSPVersion >= MinimumDSPVersion;
        }
    }
}
