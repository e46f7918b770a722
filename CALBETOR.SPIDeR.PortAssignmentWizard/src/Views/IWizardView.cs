namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    /// A page of the wizard, shown in the main window when the navigation controller moves to it.
    /// </summary>
    public interface IWizardView
    {
    }

    public interface IWelcomeView : IWizardView
    {
    }

    public interface IConnectAPUView : IWizardView
    {
    }

    public interface ISetupCableView : IWizardView
    {
    }

    public interface IScanZoneView : IWizardView
    {
    }

    public interface IConfigureAPUView : IWizardView
    {
    }
}
