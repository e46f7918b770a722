using Ninject.Modules;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Modules
{
    /// <summary>
    /// One instance of each controller serves the whole program: the pages and the diagnostics
    /// window share the same unit, the same navigation and the same settings.
    /// </summary>
    public class ControllersModule : NinjectModule
    {
        public override void Load()
        {
            Bind<IPortAssignerController, IAPUDiagnosticsController>().To<WizardAPUController>().InSingletonScope();
            Bind<INavigationController>().To<NavigationController>().InSingletonScope();
            Bind<ISettingsController>().To<SettingsController>().InSingletonScope();
        }
    }
}
