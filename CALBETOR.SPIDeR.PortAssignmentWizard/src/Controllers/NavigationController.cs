/*
 * Tracks the wizard's current page and runs two cancel-then-confirm sequences. Each raises a
 * cancellable event first, then, only if no handler cancelled, a completion event. NavigateTo and
 * RequestProgramClose return true when the change went through.
 */
using System;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    internal class NavigationController : INavigationController
    {
        public IWizardView CurrentPage
        {
            get;
            private set;
        }
        
        public event EventHandler<NavigatingEventArgs> NavigatingEvent;

        public event EventHandler<NavigatedEventArgs> NavigatedEvent;

        public event EventHandler<ProgramClosingEventArgs> ProgramClosingEvent;

        public event EventHandler ProgramClosedEvent;

        public bool NavigateTo(IWizardView page)
        {
            NavigatingEventArgs navigatingEvent = new NavigatingEventArgs(page, this.CurrentPage);
            this.NavigatingEvent.SafeInvoke(this, navigatingEvent);

            // A cancel from any handler leaves CurrentPage untouched and NavigatedEvent is never
            // raised.
            if(navigatingEvent.IsNavigationCanceled)
            {
                return false;
            }

            // The previous page is captured before it is overwritten so that both can be reported.
            // CurrentPage already holds the new page when NavigatedEvent handlers run.
            IWizardView oldPage = this.CurrentPage;
            this.CurrentPage = page;
            this.NavigatedEvent.SafeInvoke(this, new NavigatedEventArgs(this.CurrentPage, oldPage));

            return true;
        }

        public bool RequestProgramClose()
        {
            ProgramClosingEventArgs programClosingEvent = new ProgramClosingEventArgs();
            this.ProgramClosingEvent.SafeInvoke(this, programClosingEvent);

            if (programClosingEvent.IsProgramClosingCanceled)
            {
                return false;
            }

            // The controller changes no state of its own here; it only announces that nobody
            // vetoed closing.
            this.ProgramClosedEvent.SafeInvoke(this, new EventArgs());

            return true;
        }
    }
}
