/*
 * Window abstractions the view factory creates, so an owner can be set and each window shown
 * modally, or the diagnostics window modelessly.
 */
using System.Windows;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    public interface IDialog
    {
        Window Owner { get; set; }

        bool? ShowDialog();
    }

    public interface IExitWizardWarningDialog : IDialog
    {
    }

    public interface IDiagnosticsWindow : IDialog
    {
        void Show();
    }
}
