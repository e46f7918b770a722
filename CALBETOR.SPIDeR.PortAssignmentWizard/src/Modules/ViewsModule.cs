using Ninject.Extensions.Factory;
using Ninject.Modules;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Modules
{
    /// <summary>
    /// Binds each view interface to its view. A new view is made each time the factory is asked.
    /// </summary>
    public class ViewsModule : NinjectModule
    {
        public override void Load()
        {
            Bind<IViewFactory>().ToFactory();
            Bind<IWelcomeView>().To<WelcomeView>();
            Bind<IConnectAPUView>().To<ConnectAPUView>();
            Bind<ISetupCableView>().To<SetupCableView>();
            Bind<IScanZoneView>().To<ScanZoneView>();
            Bind<IConfigureAPUView>().To<ConfigureAPUView>();
            Bind<IExitWizardWarningDialog>().To<ExitWizardWarningDialog>();
            Bind<IDiagnosticsWindow>().To<DiagnosticsWindow>();
        }
    }
}
