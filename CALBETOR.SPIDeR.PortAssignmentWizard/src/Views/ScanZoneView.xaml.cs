using System;
using System.ComponentModel;
using System.Globalization;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Threading;
using CALBETOR.Devices.Serial;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controls;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.Utilities.Extensions;
using Ninject;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    /// User interface for the Scan Zone wizard page.
    /// </summary>
    public partial class ScanZoneView : UserControl, IScanZoneView
    {
        #region Fields

        #region Framework

        /// <summary>
        /// Indicates if this view is running within the context of the Visual Studio Designer or Expression Studio.
        /// </summary>
        private readonly bool m_IsInDesignMode;

        /// <summary>
        /// Used to create views.
        /// </summary>
        private readonly IViewFactory m_ViewFactory;

        /// <summary>
        /// Controls Program Navigation.
        /// </summary>
        private readonly INavigationController m_NavigationController;

        #endregion

        /// <summary>
        /// Controls the current port assignment process.
        /// </summary>
        private readonly IPortAssignerController m_PortAssignerController;

        /// <summary>
        /// Defines the port diagram for the FD508 distribution box.
        /// </summary>
        private FD508PortDiagram m_FD508PortDiagram;

        /// <summary>
        /// Defines the port diagram for the FD504 distribution box.
        /// </summary>
        private FD504PortDiagram m_FD504PortDiagram;

        /// <summary>
        /// Defines the port diagram for the DB32 distribution box.
        /// </summary>
        private DB32PortDiagram m_DB32PortDiagram;

        #endregion

        /// <summary>
        /// Initializes a new instance of the <see cref="ScanZoneView"/> class for the design tool.
        /// </summary>
        public ScanZoneView()
        {
            // InitializeComponent runs before the design-mode check so the designer can still
            // render the page, while any runtime use of this constructor throws.
            InitializeComponent();

            m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);
            if (!m_IsInDesignMode)
            {
                throw new InvalidOperationException("Parameter less constructor only valid at design time.");
            }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="ScanZoneView"/> class.
        /// </summary>
        /// <param name="viewFactory">Used to create views.</param>
        /// <param name="navigationController">Controls Program Navigation.</param>
        /// <param name="portAssignerController">Controls the current port assignment process.</param>
        public ScanZoneView(IViewFactory viewFactory, INavigationController navigationController,
            IPortAssignerController portAssignerController)
        {
            InitializeComponent();

            m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

            // The XAML is already loaded at this point, so a null dependency fails construction
            // only after the controls exist.
            if (viewFactory == null || navigationController == null || portAssignerController == null)
            {
                throw new ArgumentNullException();
            }

            // The error area stays hidden until a scan fails. ClearUIState never touches it, and
            // only the scan state collapses it again.
            m_ErrorContent.Visibility = Visibility.Collapsed;

            // Initialize Factories
            m_ViewFactory = viewFactory;

            // Initialize Controllers
            m_NavigationController = navigationController;
            // These subscriptions make the controllers reference this view. Every path that leaves
            // the page must call UnregisterFromControllerEvents.
            m_NavigationController.ProgramClosingEvent += OnNavigationControllerProgramClosingEvent;

            m_PortAssignerController = portAssignerController;
            m_PortAssignerController.AddingZoneEvent += OnAddingZoneEvent;
        }

        #region Private Members

        /// <summary>
        /// Unregister from controller events.
        /// </summary>
        private void UnregisterFromControllerEvents()
        {
            m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;
            m_PortAssignerController.AddingZoneEvent -= OnAddingZoneEvent;
        }

        /// <summary>
        /// Handles the <see cref="INavigationController.ProgramClosingEvent"/>.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnNavigationControllerProgramClosingEvent(object sender, ProgramClosingEventArgs e)
        {
            // When the user declines, the program close is cancelled and the wizard stays on this
            // page.
            bool closeProgram = ConfirmExitWizard();

            if (!closeProgram)
            {
                e.CancelProgramClosing();
            }
        }

        /// <summary>
        /// Confirms if the user wants to exit/cancel the port assignment wizard.
        /// </summary>
        /// <returns><c>true</c> to exit, <c>false</c> otherwise.</returns>
        private bool ConfirmExitWizard()
        {
            IExitWizardWarningDialog exitWizardWarningDialog = m_ViewFactory.CreateExitWizardWarningDialog();
            exitWizardWarningDialog.Owner = Application.Current.MainWindow;

            // ShowDialog returns null when no result was set. That counts as "stay", so only an
            // explicit true exits.
            return exitWizardWarningDialog.ShowDialog() ?? false;
        }

        /// <summary>
        /// Exits the wizard.
        /// </summary>
        private void ExitWizard()
        {
            // Unsubscribing comes first, so a closing event raised by RequestProgramClose does not
            // reach this view's confirmation handler again. The processing unit is disconnected
            // before the close is requested.
            UnregisterFromControllerEvents();
            m_PortAssignerController.DisconnectAPU();
            m_NavigationController.RequestProgramClose();
        }

        /// <summary>
        /// Displays an error.
        /// </summary>
        /// <param name="errorText">The error text.</param>
        private void ShowError(string errorText)
        {
            // Called from the scan task, so this is queued on the UI thread without blocking the
            // worker. The page then returns to the connect state with the error still shown, so
            // the same zone can be rescanned.
            this.UIBeginInvoke(() =>
            {
                m_ErrorContent.Visibility = Visibility.Visible;
                m_ErrorTextBlock.Text = errorText;

                GoToConnectUIState(m_PortAssignerController.NextZoneId);
            });
        }

        /// <summary>
        /// Clears the user interface state.
        /// </summary>
        private void ClearUIState()
        {
            // The error area and exit button are left alone on purpose. Every state starts from
            // this blank layout and shows only its own parts.
            m_InstructionsContent.Visibility = Visibility.Collapsed;
            m_ScanningContent.Visibility = Visibility.Collapsed;
            m_ResultsContent.Visibility = Visibility.Collapsed;
            m_PortDiagramContent.Visibility = Visibility.Collapsed;

            m_NoMoreZonesButton.Visibility = Visibility.Collapsed;
            m_ConfigureNextZoneButton.Visibility = Visibility.Collapsed;
            m_StartZoneScanButton.Visibility = Visibility.Collapsed;
        }

        /// <summary>
        /// Moves the user interface into the connect state.
        /// </summary>
        /// <param name="zoneNumber">The zone number.</param>
        private void GoToConnectUIState(int zoneNumber)
        {
            // Zone numbers are formatted with the invariant culture so digits do not vary with the
            // user's locale.
            this.UIInvoke(() =>
            {
                ClearUIState();

                // Update the page header.
                m_PageContent.Header = string.Format(Globalization.Resources.ScanZoneTitle_ZoneNum,
                    m_PortAssignerController.NextZoneId.ToString(CultureInfo.InvariantCulture));

                // Update the instructions.
                m_InstructionsTextBlock.Text = string.Format(Globalization.Resources.ScanZoneInstructionsText_ZoneNum,
                    m_PortAssignerController.NextZoneId.ToString(CultureInfo.InvariantCulture));

                // Display the content
                m_InstructionsContent.Visibility = Visibility.Visible;
                // Only one diagram field is ever set, in OnViewLoaded. If the box type matches
                // none of them, no diagram is shown and the highlighting below is skipped.
                m_PortDiagramContent.Visibility = Visibility.Visible;

                // Set the current zone being connected that will be highlighted
                if (m_FD508PortDiagram != null)
                {
                    m_FD508PortDiagram.TestPortZoneId = m_PortAssignerController.NextZoneId;
                }

                if (m_FD504PortDiagram != null)
                {
                    m_FD504PortDiagram.TestPortZoneId = m_PortAssignerController.NextZoneId;
                }

                if (m_DB32PortDiagram != null)
                {
                    m_DB32PortDiagram.TestPortZoneId = m_PortAssignerController.NextZoneId;
                }

                // Buttons
                m_StartZoneScanButton.Visibility = Visibility.Visible;

                // Finishing is offered only after at least one zone has been scanned. With
                // NextZoneId 1 the user must scan or exit.
                if (m_PortAssignerController.NextZoneId > 1)
                {
                    m_NoMoreZonesButton.Visibility = Visibility.Visible;
                }
            });
        }

        /// <summary>
        /// Moves the user interface into the scan state.
        /// </summary>
        private void GoToScanUIState()
        {
            this.UIInvoke(() =>
            {
                ClearUIState();
                
                // Configure the controls
                m_ScanProgressBar.Value = 0;
                m_ScanProgressTextBlock.Text = string.Format(Globalization.Resources.ScanZoneScanProgressText_ZoneNum,
                            m_PortAssignerController.NextZoneId.ToString(CultureInfo.InvariantCulture));

                // Display the content
                m_ErrorContent.Visibility = Visibility.Collapsed;
                m_ScanningContent.Visibility = Visibility.Visible;
            });
        }

        /// <summary>
        /// Moves the user interface into the results state.
        /// </summary>
        /// <param name="zoneInfo">The current zone information.</param>
        private void GoToResultsUIState(ZoneInfo zoneInfo)
        {
            // This is called from the scan task. UIInvoke runs the update on the UI thread before
            // the task ends.
            this.UIInvoke(() =>
            {
                ClearUIState();
                m_ResultsContent.Visibility = Visibility.Visible;

                // After any successful scan the user may always finish.
                m_NoMoreZonesButton.Visibility = Visibility.Visible;

                // Configure the controls
                m_ScannedZoneLengthTextBlock.Text = string.Format(Globalization.Resources.ScannedZoneLengthText_ZoneNum_ZoneLength,
                    zoneInfo.Id.ToString(CultureInfo.InvariantCulture), zoneInfo.Length.TotalMeters);

                // A next zone is offered only while NextZoneId is within APUInfo.MaxZones. For
                // example, with MaxZones 4 and NextZoneId 5, only "No More Zones" remains.
                if (m_PortAssignerController.NextZoneId <= m_PortAssignerController.APUInfo.MaxZones)
                {
                    m_ConfigureNextZoneButtonLabel.Content = string.Format(Globalization.Resources.ConfigureNextZoneButtonText_NextZoneNum,
                        m_PortAssignerController.NextZoneId.ToString(CultureInfo.InvariantCulture));

                    m_ConfigureNextZonePromptTextBlock.Text = string.Format(Globalization.Resources.ConfigureNextZonePromptText_NextZoneNum,
                        m_PortAssignerController.NextZoneId.ToString(CultureInfo.InvariantCulture));

                    m_ConfigureNextZoneButton.Visibility = Visibility.Visible;
                }
                else
                {
                    m_ConfigureNextZonePromptTextBlock.Visibility = Visibility.Collapsed;
                }
            });
        }

        /// <summary>
        /// Scans for zones.
        /// </summary>
        private void ScanForZones()
        {
            // The scan layout is set up on the UI thread before the scan starts, so progress
            // events land on a reset bar.
            GoToScanUIState();

            // AddZone runs on a worker task so the UI stays responsive while it works. Its
            // progress arrives through AddingZoneEvent.
            System.Threading.Tasks.Task.Factory.StartNew(() =>
            {
                try
                {
                    // Both outcomes are handled inside the task, so no exception escapes it.
                    // Success shows the results, and any failure returns to the connect state with
                    // a message.
                    ZoneInfo zoneInfo = m_PortAssignerController.AddZone();
                    GoToResultsUIState(zoneInfo);
                }
                catch (PortAssignmentException ex)
                {
                    // Port-assignment failures show their own message. Any other exception is
                    // wrapped in the unknown-error text below.
                    ShowError(ex.Message);
                }
                catch (Exception ex)
                {
                    string errorText = string.Format(Globalization.Resources.UnknownErrorText_ExMsg, m_PortAssignerController.NextZoneId, ex.Message);
                    ShowError(errorText);
                }
            });
        }

        #endregion

        #region EventHandlers

        /// <summary>
        /// Raised when the scan progress of the zone being added changes.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnAddingZoneEvent(object sender, AddingZoneEventArgs e)
        {
            // This is queued rather than invoked synchronously, so the scanning thread never waits
            // on the UI. The bar's range in XAML is 0 to 100.
            this.UIBeginInvoke(() =>
            {
                m_ScanProgressBar.Value = e.Progress;
            });
        }

        /// <summary>
        /// Raised when the view has been loaded.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnViewLoaded(object sender, RoutedEventArgs e)
        {
            // The diagram type follows the controller's distribution box. Only the matching field
            // is created.
            if (m_PortAssignerController.DistributionBox is FD508DistributionBox)
            {
                m_FD508PortDiagram = new FD508PortDiagram();
                m_PortDiagramContent.Content = m_FD508PortDiagram;
            }
            else if (m_PortAssignerController.DistributionBox is FD504DistributionBox)
            {
                m_FD504PortDiagram = new FD504PortDiagram();
                m_PortDiagramContent.Content = m_FD504PortDiagram;
            }
            else if (m_PortAssignerController.DistributionBox is DB32DistributionBox)
            {
                m_DB32PortDiagram = new DB32PortDiagram();
                m_PortDiagramContent.Content = m_DB32PortDiagram;
            }

            // The header and diagram highlight for zone 1 are set first, then the first scan
            // starts at once, without waiting for the Start Zone Scan button.
            GoToConnectUIState(1);
            ScanForZones();
        }

        /// <summary>
        /// Raised when the exit button has been clicked.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnExitButtonClick(object sender, RoutedEventArgs e)
        {
            bool closeWizard = ConfirmExitWizard();
            if (closeWizard)
            {
                ExitWizard();
            }
        }

        /// <summary>
        /// Raised when the no more zones button has been clicked.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnNoMoreZonesButtonClick(object sender, RoutedEventArgs e)
        {
            // Handlers are removed before navigating away, so this page no longer reacts to
            // closing or progress events once it is replaced.
            UnregisterFromControllerEvents();
            m_NavigationController.NavigateTo(m_ViewFactory.CreateConfigureAPUView());
        }

        /// <summary>
        /// Raised when the configure next zone button has been clicked.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnConfigureNextZoneButtonClick(object sender, RoutedEventArgs e)
        {
            // This only shows the connect instructions. The next scan starts when Start Zone Scan
            // is clicked.
            GoToConnectUIState(m_PortAssignerController.NextZoneId);
        }

        /// <summary>
        /// Raised when the start zone scan button has been clicked.
        /// </summary>
        /// <param name="sender">The sender of the event.</param>
        /// <param name="e">The event arguments.</param>
        private void OnStartZoneScanButtonClick(object sender, RoutedEventArgs e)
        {
            ScanForZones();
        }

        #endregion
    }
}
