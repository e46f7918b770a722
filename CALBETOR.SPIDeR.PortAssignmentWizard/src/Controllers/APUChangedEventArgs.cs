/*
 * Carries a device that became current and whether it is a mock; both values are fixed at
 * construction because the setters are private.
 */
using System;
using CALBETOR.Devices.Serial;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public class APUChangedEventArgs : EventArgs
    {
        public APUChangedEventArgs(ISPIDeR apu, bool isMockAPU)
        {
            this.APU = apu;
            this.IsMockAPU = isMockAPU;
        }

        public ISPIDeR APU
        {
            get;
            private set;
        }

        public bool IsMockAPU
        {
            get;
            private set;
        }
    }
}
