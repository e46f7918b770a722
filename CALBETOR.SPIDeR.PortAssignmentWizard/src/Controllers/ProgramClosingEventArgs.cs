/*
 * Cancellable payload for a close request: the flag starts false, any handler may set it through
 * CancelProgramClosing, and nothing clears it.
 */
using System;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public class ProgramClosingEventArgs : EventArgs
    {
        public ProgramClosingEventArgs()
        {
            this.IsProgramClosingCanceled = false;
        }

        public bool IsProgramClosingCanceled
        {
            get;
            private set;
        }

        public void CancelProgramClosing()
        {
            this.IsProgramClosingCanceled = true;
        }
    }
}
