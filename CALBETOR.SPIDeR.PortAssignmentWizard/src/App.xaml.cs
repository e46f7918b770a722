using System;
using System.Collections.Generic;
using System.Globalization;
using System.Threading;
using System.Windows;
using System.Windows.Threading;
using Ninject;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.SPIDeR.PortAssignmentWizard.Modules;
using CALBETOR.SPIDeR.PortAssignmentWizard.Properties;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;
using Abt.Controls.SciChart;

namespace CALBETOR.SPIDeR.PortAssignmentWizard
{
    public partial class App
    {
        /// <summary>
        /// Every view and controller, including MainWindow, is resolved from this kernel.
        /// </summary>
        private readonly Ninject.IKernel m_Kernel;

        public App()
        {
            // Prepare the all modules that are used in this project to be injected.
            var allModulesToBeInjected = new List<Ninject.Modules.INinjectModule>();

            // Add all the Views to this injection list.
            allModulesToBeInjected.Add(new ViewsModule());

            // Add all the Controllers to this injection list.
            allModulesToBeInjected.Add(new ControllersModule());
            
            // Create a kernel to hold all the modules.
            this.m_Kernel = new Ninject.StandardKernel(allModulesToBeInjected.ToArray());

            // Set the Culture for the compiled resources.
            Globalization.Resources.Culture = CultureInfo.CurrentCulture;

            // Setup unhandled Exception handling.
            this.DispatcherUnhandledException += this.OnAppDispatcherUnhandledException;
        }

        /// <summary>
        /// Order matters. The chart license and upgraded settings must be in place before
        /// MainWindow and its views are resolved and created.
        /// </summary>
        protected override void OnStartup(StartupEventArgs e)
        {
            base.OnStartup(e);
            // A thread's name can only be set once. Setting it again throws
            // InvalidOperationException.
            Thread.CurrentThread.Name = "UI_Thread";

            this.SetSciChartLicenseKey();

            // Runs before the settings controller is resolved, so it only sees upgraded settings.
            this.UpgradeSettings();

            // Pass the command line args to the settings controller for processing.
            var settingsController = this.m_Kernel.Get<ISettingsController>();
            // Handed over before MainWindow is resolved, so anything created with the window can
            // see the arguments.
            settingsController.SetCommandLineArgs(e.Args);

            // Get the main window, this loads up the UI.
            var mainWindow = this.m_Kernel.Get<MainWindow>();

            // Show it to the world.
            mainWindow.Show();
        }

        /// <summary>
        /// Handles any exceptions that were unhandled by the WPF environment.
        /// </summary>
        /// <param name="sender">Sender/originator of this exception.</param>
        /// <param name="e">Arguments related to this exception.</param>
        private void OnAppDispatcherUnhandledException(object sender, DispatcherUnhandledExceptionEventArgs e)
        {
            // Only exceptions on the UI dispatcher arrive here. Exceptions inside Task.Factory
            // tasks do not, which is why the views catch their own.
            var exceptionMessage = string.Format(
                Globalization.Resources.UnhandledExceptionDialogText_ExMsg,
                e.Exception.Message);

            MessageBox.Show(
                exceptionMessage,
                Globalization.Resources.UnhandledExceptionDialogTitle,
                MessageBoxButton.OK,
                MessageBoxImage.Error);

            // Marking the exception handled suppresses WPF's default crash. The app is then shut
            // down deliberately with exit code -1.
            e.Handled = true;

            this.Shutdown(-1);
        }

        /// <summary>
        /// Sets the license key for the SciCharts.
        /// </summary>
        private void SetSciChartLicenseKey()
        {
            var licenseKey = @"<LicenseContract>
                      <Customer>Example Company</Customer>
                      <OrderId>ORDER-ID-PLACEHOLDER</OrderId>
                      <LicenseCount>1</LicenseCount>
                      <IsTrialLicense>false</IsTrialLicense>
                      <SupportExpires>01/17/2014 00:00:00</SupportExpires>
                      <KeyCode>LICENSE-KEY-PLACEHOLDER</KeyCode>
                </LicenseContract>";

            // Must be set before any SciChartSurface is created, which is why OnStartup calls this
            // before MainWindow.
            SciChartSurface.SetLicenseKey(licenseKey);
        }

        /// <summary>
        /// Checks to see if we are using the latest configured settings from the configured application.
        /// If we aren't then this method will upgrade the settings accordingly.
        /// </summary>
        private void UpgradeSettings()
        {
            // Get the current XML of the latest settings.
            if (Settings.Default.NeedsUpgrade == true)
            {
                // Update the settings with the previously configured settings.
                Settings.Default.Upgrade();

                // Reset the flag to indicate that we no longer need to upgrade the settings.
                Settings.Default.NeedsUpgrade = false;

                // Save the new user settings.
                Settings.Default.Save();
            }
        }
    }
}
