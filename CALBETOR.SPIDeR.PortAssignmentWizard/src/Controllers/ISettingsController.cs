/*
 * Holds the parsed command line; one SettingsController instance serves the whole program.
 */
using CALBETOR.SPIDeR.PortAssignmentWizard.Properties;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public interface ISettingsController
    {
        CommandLineOptions CommandLineOptions { get; }

        bool SetCommandLineArgs(string[] args);
    }
}
