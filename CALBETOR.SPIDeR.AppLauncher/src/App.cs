/*
 * Runs the WPF application: the constructor sets the culture for localized strings and hooks
 * unhandled UI-dispatcher exceptions, then startup names the UI thread, migrates saved user
 * settings when flagged, and shows the main window. Any exception that reaches the dispatcher is
 * shown in a localized error box, after which the application shuts down with exit code -1.
 */
using System.Windows.Threading;
using CALBETOR.SPIDeR.AppLauncher.Views;
using CALBETOR.Utilities.Extensions;
using System.Security;
using System;
using CALBETOR.SPIDeR.AppLauncher.Globalization;
using System.Windows;
using System.Threading;
using System.Globalization;
using CALBETOR.SPIDeR.AppLauncher.Properties;

namespace CALBETOR.SPIDeR.AppLauncher {
    public partial class App : Application {

        public App() {
            // Any strings used in globalization code need to be set before any globalization APIs are called.
            Globalization.Resources.Culture = CultureInfo.CurrentCulture;
            // Subscribing in the constructor means exceptions raised later in OnStartup, including
            // while building MainWindow, also reach this handler.
            this.DispatcherUnhandledException += OnAppDispatcherUnhandledException;
        }

        protected override void OnStartup(StartupEventArgs e) {
            base.OnStartup(e);

            Thread.CurrentThread.Name = "UI_Thread";

            UpgradeSettings();

            MainWindow mainWindow = new MainWindow();
            mainWindow.Show();
        }

        private void OnAppDispatcherUnhandledException(object sender, DispatcherUnhandledExceptionEventArgs e) {
            string messageString = string.Format(Globalization.Resources.UnhandledExceptionDialogText_ExMsg, e.Exception.Message);
            MessageBox.Show(messageString, Globalization.Resources.UnhandledExceptionDialogTitle, MessageBoxButton.OK, MessageBoxImage.Error);
            // Marking the exception handled stops WPF's default crash, so the explicit
            // Shutdown(-1) decides how the process ends.
            e.Handled = true;
            Shutdown(-1);
        }

        private void UpgradeSettings() {
            // Upgrade copies settings from the previous application version; clearing the flag and
            // saving keeps this from running again on later starts.
            if (Settings.Default.NeedsUpgrade) {
                Settings.Default.Upgrade();
                Settings.Default.NeedsUpgrade = false;
                Settings.Default.Save();
            }
        }
    }
}
