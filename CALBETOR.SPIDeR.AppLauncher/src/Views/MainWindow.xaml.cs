/*
 * Shows the suite's main menu, starting the suite's tools and hiding itself while the started
 * process runs. LaunchApp starts the executable with this assembly's folder as its argument, then
 * a ProcessExitMonitor raises an event on exit that makes the window visible again. At
 * construction the window searches for DeviceInstaller.exe and collapses its button when the
 * search fails, so that button only ever launches a found path. A separate handler opens the
 * Documents folder beside the assembly in Explorer.
 */
using System.IO;
using System.Diagnostics;
using System.Windows;
using System.Windows.Controls;
using System.Reflection;
using CALBETOR.SPIDeR.AppLauncher.Globalization;
using System.Linq;
using CALBETOR.Utilities.Extensions;
using CALBETOR.Utilities.Monitoring;
using System.Windows.Threading;
using CALBETOR.SPIDeR.Common;
namespace CALBETOR.SPIDeR.AppLauncher.Views {
    public partial class MainWindow : Window {
        /// <summary>
        /// Bare file names, not full paths; Process.Start resolves them when launching.
        /// </summary>
        public const string WizardFileName = "SPIDeRWizard.exe";
        public const string ConfigFileName = "SPIDeRConfig.exe";
        public const string ViewFileName = "SPIDeRView.exe";
        public const string LogFileName = "SPIDeRLog.exe";
        /// <summary>
        /// Holds only the monitor for the latest launch; each launch replaces it.
        /// </summary>
        private ProcessExitMonitor m_ProcessExitMonitor;
        private string m_DeviceInstallerPath;

        public MainWindow() {
            InitializeComponent();
            m_SuiteVersionLabel.Content = string.Format(Globalization.Resources.Version_VerNum, Constants.SPIDeRSuiteVersion);
            LocateDeviceInstaller();
        }

        public void LaunchApp(string appFileName) {
            try {
                Process app = new Process();
                string dir = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
                app.StartInfo.FileName = appFileName;
                // The started tool receives this launcher's install folder as its single
                // command-line argument.
                app.StartInfo.Arguments = dir;
                app.Start();
                m_ProcessExitMonitor = new ProcessExitMonitor(app);
                m_ProcessExitMonitor.ProcessExitedEvent += OnProcessExitedEvent;
                m_ProcessExitMonitor.StartMonitor();
                // Reached only after Start succeeds; if starting throws, the catch shows the
                // message and the window stays visible.
                this.Visibility = Visibility.Hidden;
            }
            catch (System.Exception ex) {
                MessageBox.Show(ex.Message, Globalization.Resources.Error, MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void OnProcessExitedEvent(object sender, ProcessExitedEventArgs e) {
            // Queues the Visibility change through UIBeginInvoke at Normal dispatcher priority
            // instead of setting it inside the exit handler itself.
            this.UIBeginInvoke(
                () => 
                               {
                                   this.Visibility = Visibility.Visible;
                               }
                          , DispatcherPriority.Normal
                         );
        }

        private void LocateDeviceInstaller() {
            try {
                // For example, with %systemdrive% set to C: this expands to C:\Program
                // Files\Lantronix.
                string path = System.Environment.ExpandEnvironmentVariables(@"%systemdrive%\Program Files\Lantronix");
                // GetFiles throws when the folder is missing and First throws when no file
                // matches; either goes to the catch, which hides the button.
                m_DeviceInstallerPath = Directory.GetFiles(path, "DeviceInstaller.exe", SearchOption.AllDirectories).First();
            }
            catch {
                m_LaunchDeviceInstallerButton.Visibility = Visibility.Collapsed;
            }
        }

        private void OnLaunchWizardButtonClick(object sender, RoutedEventArgs e) {
            LaunchApp(WizardFileName);
        }

        private void OnLaunchViewButtonClick(object sender, RoutedEventArgs e) {
            LaunchApp(ViewFileName);
        }

        private void OnLaunchConfigButtonClick(object sender, RoutedEventArgs e) {
            LaunchApp(ConfigFileName);
        }

        private void OnLaunchLogButtonClick(object sender, RoutedEventArgs e) {
            LaunchApp(LogFileName);
        }

        private void OnLaunchDeviceInstallerClick(object sender, RoutedEventArgs e) {
            // m_DeviceInstallerPath is set only when the search found a file; otherwise this
            // button is collapsed.
            LaunchApp(m_DeviceInstallerPath);
        }

        private void OnManualsButtonClick(object sender, RoutedEventArgs e) {
            try {
                Process manuals = new Process();
                string dir = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
                manuals.StartInfo.FileName = "explorer.exe";
                manuals.StartInfo.Arguments = dir + @"\Documents\";
                // Throwing here sends a missing Documents folder to the same catch as a failed
                // Explorer start, so both show one message.
                if (!Directory.Exists(manuals.StartInfo.Arguments)) {
                    throw new DirectoryNotFoundException();
                }
                manuals.Start();
            }
            catch {
                MessageBox.Show(Globalization.Resources.ManualsNotFoundErrorMessage, Globalization.Resources.Error, MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void OnExitButtonClick(object sender, RoutedEventArgs e) {
            this.Close();
        }
    }
}
