/*
 * The contract for moving between wizard pages and for closing the program; one
 * NavigationController instance serves it for the whole program.
 */
using System;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public interface INavigationController
    {
        event EventHandler<NavigatedEventArgs> NavigatedEvent;
        event EventHandler<ProgramClosingEventArgs> ProgramClosingEvent;
        event EventHandler ProgramClosedEvent;

        bool NavigateTo(IWizardView page);
        bool RequestProgramClose();
    }
}
