/*
 * Holds parsed command-line options and exposes the application's default Settings instance.
 * SetCommandLineArgs replaces the options with a fresh object on each call and returns the
 * parser's success result.
 */
using CommandLine;
using CALBETOR.SPIDeR.PortAssignmentWizard.Properties;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    internal class SettingsController : ISettingsController
    {
        public CommandLineOptions CommandLineOptions
        {
            get;
            private set;
        }

        public Settings Settings
        {
            get { return Settings.Default; }
        }

        public bool SetCommandLineArgs(string[] args)
        {
            this.CommandLineOptions = new CommandLineOptions();
            return Parser.Default.ParseArguments(args, this.CommandLineOptions);
        }
    }
}
