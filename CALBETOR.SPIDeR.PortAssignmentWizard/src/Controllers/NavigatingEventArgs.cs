/*
 * Lets handlers of a pending page change veto it. Any handler calling CancelNavigation sets a flag
 * that the raiser reads after all handlers run. The flag starts false and can only be set.
 */
using System;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public class NavigatingEventArgs : EventArgs
    {
        public NavigatingEventArgs(IWizardView newPage, IWizardView currentPage)
        {
            this.NewPage = newPage;
            this.CurrentPage = currentPage;
            this.IsNavigationCanceled = false;
        }

        public IWizardView CurrentPage
        {
            get;
            private set;
        }

        public IWizardView NewPage
        {
            get;
            private set;
        }

        public bool IsNavigationCanceled
        {
            get;
            private set;
        }

        /// <summary>
        /// Handlers share this one instance, so a later handler cannot undo an earlier cancel.
        /// </summary>
        public void CancelNavigation()
        {
            this.IsNavigationCanceled = true;
        }
    }
}
