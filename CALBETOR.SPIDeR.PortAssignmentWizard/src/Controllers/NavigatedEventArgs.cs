/*
 * Describes a page change that has already happened. OldPage holds what CurrentPage was before; on
 * the first navigation it is the controller's initial null.
 */
using System;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public class NavigatedEventArgs : EventArgs
    {
        public NavigatedEventArgs(IWizardView currentPage, IWizardView oldPage)
        {
            this.CurrentPage = currentPage;
            this.OldPage = oldPage;
        }

        public IWizardView CurrentPage
        {
            get;
            private set;
        }

        public IWizardView OldPage
        {
            get;
            private set;
        }
    }
}
