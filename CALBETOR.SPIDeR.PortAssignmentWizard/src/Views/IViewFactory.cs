namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    /// Creates the wizard's views; Ninject's factory extension implements it (see ViewsModule).
    /// </summary>
    public interface IViewFactory
    {
        IWelcomeView CreateWelcomeView();
        IConnectAPUView CreateConnectAPUView();
        ISetupCableView CreateSetupCableView();
        IScanZoneView CreateScanZoneView();
        IConfigureAPUView CreateConfigureAPUView();
        IExitWizardWarningDialog CreateExitWizardWarningDialog();
        IDiagnosticsWindow CreateDiagnosticsWindow();
    }
}
