using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using CALBETOR.Devices.Serial;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controls;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.SPIDeR.PortAssignmentWizard.Properties;
using CALBETOR.Utilities.Extensions;
using System.Threading.Tasks;
using CALBETOR.Utilities.Units;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    public partial class SetupCableView : ISetupCableView
    {
        /// <summary>
        /// Passed to Distance.FromMeters, so this is a length in meters. It is used as is, whatever
        /// lead length the user enters.
        /// </summary>
        private const int c_CableLengthToScan = 6200;

        // Used to detect the mode in which the view is constructed if from the WPF designer.
        private readonly Boolean m_IsInDesignMode;

        // These are injected from the constructor.
        private readonly IViewFactory m_ViewFactory;
        private readonly INavigationController m_NavigationController;
        private readonly IPortAssignerController m_PortAssignerController;

        #region ctors

        /// <summary>
        /// Constructor used at Design-time by the WPF designer.  This constructor will not
        /// instantiate any business entities to prevent kernel deadlocks in the WPF designer.
        /// </summary>
        public SetupCableView()
        {
            InitializeComponent();
            this.m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

            // Outside the designer this constructor always throws, so run-time creation must go
            // through the injecting constructor.
            if (this.m_IsInDesignMode == false)
                throw new InvalidOperationException("Parameter less constructor only valid at design time.");
        }

        /// <summary>
        /// Constructor used at run-time.  This constructor handles injection of business entities.
        /// </summary>
        /// <param name="viewFactory">Factory handling the creation of Views.</param>
        /// <param name="navigationController">Controller controlling the navigation flow of the wizard.</param>
        /// <param name="portAssignerController">Controller that handles the port assignment process.</param>
        public SetupCableView(IViewFactory viewFactory, INavigationController navigationController, IPortAssignerController portAssignerController)
        {
            InitializeComponent();
            this.m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

            // Any null argument throws before an event is subscribed, so a failed construction
            // leaves no handler attached to a controller.
            if (viewFactory == null || navigationController == null || portAssignerController == null)
                throw new ArgumentNullException();

            // The error area starts hidden. Only ShowError makes it visible again.
            this.m_ErrorContent.Visibility = Visibility.Hidden;

            this.m_ViewFactory = viewFactory;

            this.m_NavigationController = navigationController;
            // These subscriptions tie the view to controllers that outlive it.
            // UnregisterFromControllerEvents must remove both, or a later close request would
            // still raise this view's exit dialog.
            this.m_NavigationController.ProgramClosingEvent += this.OnNavigationControllerProgramClosingEvent;

            this.m_PortAssignerController = portAssignerController;
            this.m_PortAssignerController.ConfiguringCableEvent += this.OnConfiguringCableEvent;
        }

        #endregion ctors

        #region Methods

        /// <summary>
        /// Unregisters for controller events.  This method should be called before any navigation occurs.
        /// </summary>
        private void UnregisterFromControllerEvents()
        {
            this.m_NavigationController.ProgramClosingEvent -= this.OnNavigationControllerProgramClosingEvent;
            this.m_PortAssignerController.ConfiguringCableEvent -= this.OnConfiguringCableEvent;
        }

        /// <summary>
        /// Handles the logic of when we are about to close.
        /// </summary>
        /// <param name="sender">Object raising the event.</param>
        /// <param name="e"><see cref="ProgramClosingEventArgs"/> related to this event.</param>
        private void OnNavigationControllerProgramClosingEvent(object sender, ProgramClosingEventArgs e)
        {
            // Closing is cancelled unless the user explicitly confirms.
            var permissionToExit = ConfirmExitWizard();

            // Tell the navigationController to not close the program.
            if (permissionToExit == false)
                e.CancelProgramClosing();
        }

        /// <summary>
        /// Shows the Exit Wizard warning dialog and returns whether the user wants to exit.
        /// </summary>
        /// <returns>True if the user confirmed exiting the wizard, otherwise false.</returns>
        private Boolean ConfirmExitWizard()
        {
            var exitWizardWarningDialog = this.m_ViewFactory.CreateExitWizardWarningDialog();
            // ShowDialog blocks until the dialog closes, so this must run on the UI thread.
            exitWizardWarningDialog.Owner = Application.Current.MainWindow;

            var dialogResult = exitWizardWarningDialog.ShowDialog();

            // A dialog closed without a choice gives null, which counts as "do not exit".
            return dialogResult.GetValueOrDefault();
        }

        /// <summary>
        /// Disconnects from the device and requests the program to close.
        /// </summary>
        private void ExitWizard()
        {
            // Unsubscribe before requesting the close. A closing event raised by that request then
            // cannot reach this view and ask the user a second time.
            this.UnregisterFromControllerEvents();
            this.m_PortAssignerController.DisconnectAPU();
            this.m_NavigationController.RequestProgramClose();
        }

        /// <summary>
        /// Updates the entire user interface back to its default state.
        /// </summary>
        private void ClearUIState()
        {
            // The error area is deliberately left as it is, so an error shown by ShowError stays
            // visible after the view returns to instructions. This must run on the UI thread; both
            // callers wrap it in UIInvoke.
            this.m_InstructionsContent.Visibility = Visibility.Hidden;
            this.m_ProgressContent.Visibility = Visibility.Hidden;
            this.m_LeadLengthContent.Visibility = Visibility.Hidden;
            this.m_PortDiagramContent.Visibility = Visibility.Hidden;

            // Re-enabling here undoes GoToShowProgressUIState, so every return to the instructions
            // state frees both buttons.
            this.m_ExitButton.IsEnabled = true;
            this.m_NextButton.IsEnabled = true;
        }

        /// <summary>
        /// Updates the user interface to show instructions to users.
        /// </summary>
        private void GoToShowInstructionsUIState()
        {
            // Called from worker tasks' finally blocks, hence the marshalling to the UI thread.
            this.UIInvoke(() =>
            {
                this.ClearUIState();
                this.m_InstructionsContent.Visibility = Visibility.Visible;
                this.m_PortDiagramContent.Visibility = Visibility.Visible;

                // When this stays hidden, the value OnLoaded read from the device is still in the
                // box, and Next uses it.
                if (this.m_PortAssignerController.UserNeedsToProvideLeadLength == true)
                    this.m_LeadLengthContent.Visibility = Visibility.Visible;
            });
        }

        /// <summary>
        /// Updates the user interface such that we are showing the progress of operations.
        /// </summary>
        /// <param name="indeterminateProgress">Progress should be indeterminate.</param>
        private void GoToShowProgressUIState(Boolean indeterminateProgress)
        {
            this.UIInvoke(() =>
            {
                this.ClearUIState();

                this.m_ProgressBar.IsIndeterminate = indeterminateProgress;
                // Reset so progress from a previous attempt is not shown at the start.
                this.m_ProgressBar.Value = 0;

                this.m_ErrorContent.Visibility = Visibility.Hidden;
                this.m_ProgressContent.Visibility = Visibility.Visible;

                // Disabled while a background operation runs, so Next cannot start a second
                // ConfigureCable and Exit cannot disconnect mid-operation.
                this.m_ExitButton.IsEnabled = false;
                this.m_NextButton.IsEnabled = false;
            });
        }

        /// <summary>
        /// Whena configuring cable progress event occurs, update the 
        /// progress bar to reflect the progress.
        /// </summary>
        /// <param name="sender">Sender of this event.</param>
        /// <param name="e">Arguments related to this event.</param>
        private void OnConfiguringCableEvent(object sender, ProgressReportedEventArgs e)
        {
            // Raised during ConfigureCable on the worker thread. BeginInvoke queues the update
            // without making the reporting thread wait for the UI.
            this.UIBeginInvoke(() => this.m_ProgressBar.Value = e.Progress);
        }

        #endregion // Methods

        #region Event handlers

        /// <summary>
        /// When the view is loaded, get the lead length from the configuration connected to the device 
        /// and set the value of this control.
        /// </summary>
        /// <param name="sender">Sender of the event.</param>
        /// <param name="e">Arguments related to the event.</param>
        private void OnLoaded(object sender, RoutedEventArgs e)
        {
            // Create the proper port diagram.
            if(m_PortAssignerController.DistributionBox is FD508DistributionBox)
            {
                // FD508 and FD504 use the 50X instruction text, DB32 uses the 525 text. A box of
                // any other type gets no diagram, and both texts keep their XAML state.
                var fd504PortDiagram = new FD508PortDiagram();
                fd504PortDiagram.TestPortZoneId = 1;
                m_PortDiagramContent.Content = fd504PortDiagram;

                m_525InstructionsText.Visibility = Visibility.Hidden;
                m_50XInstructionsText.Visibility = Visibility.Visible;
            }
            else if (m_PortAssignerController.DistributionBox is FD504DistributionBox)
            {
                var fd504PortDiagram = new FD504PortDiagram();
                fd504PortDiagram.TestPortZoneId = 1;
                m_PortDiagramContent.Content = fd504PortDiagram;

                m_525InstructionsText.Visibility = Visibility.Hidden;
                m_50XInstructionsText.Visibility = Visibility.Visible;
            }
            else if(m_PortAssignerController.DistributionBox is DB32DistributionBox)
            {
                var portDiagram = new DB32PortDiagram();
                portDiagram.TestPortZoneId = 1;
                m_PortDiagramContent.Content = portDiagram;

                m_525InstructionsText.Visibility = Visibility.Visible;
                m_50XInstructionsText.Visibility = Visibility.Hidden;
            }

            // Indeterminate because reading the lead length reports no progress. Buttons stay
            // disabled until the finally block below.
            GoToShowProgressUIState(indeterminateProgress: true);
            // The device read runs off the UI thread. Every control access inside goes through
            // UIInvoke or UIBeginInvoke.
            Task.Factory.StartNew(() =>
            {
                try
                {
                    try
                    {
                        var lengthOfLead = this.m_PortAssignerController.GetLeadLength();

                        // If the read throws, the up-down keeps whatever value it already had.
                        this.UIInvoke(() => m_LeadLengthUpDown.Value = lengthOfLead.TotalMeters);
                    }
                    catch (PortAssignmentException ex)
                    {
                        // PortAssignmentException messages are shown as they are. Any other
                        // exception is wrapped in the localized unknown-error text.
                        this.ShowError(ex.Message);
                    }
                    catch (Exception ex)
                    {
                        var errorMessage = string.Format(Globalization.Resources.UnknownErrorText_ExMsg, m_PortAssignerController.NextZoneId, ex.Message);

                        this.ShowError(errorMessage);
                    }
                }
                finally
                {
                    // Runs even after an exception, so the view never stays stuck in the progress
                    // state with both buttons disabled.
                    this.GoToShowInstructionsUIState();
                }
            });
        }

        /// <summary>
        /// When the user clicks on the "Exit" button, open up the Exit Wizard warning dialog
        /// and if they select "yes", close the wizard.
        /// </summary>
        /// <param name="sender">Sender of this event.</param>
        /// <param name="e">The arguments related to this event.</param>
        private void OnExitButtonClick(object sender, RoutedEventArgs e)
        {
            var userWantsToCloseWizard = this.ConfirmExitWizard();

            if (userWantsToCloseWizard == true)
                ExitWizard();
        }

        /// <summary>
        /// When the user clicks on the "Next" button, instantiate the scan view then navigate to it.
        /// </summary>
        /// <param name="sender">Sender of this event.</param>
        /// <param name="e">Arguments related to this event.</param>
        private void OnNextButtonClick(object sender, RoutedEventArgs e)
        {
            // Determinate because ConfigureCable reports progress through ConfiguringCableEvent.
            GoToShowProgressUIState(false);
            this.m_ErrorContent.Visibility = Visibility.Hidden;

            // Get the Distance metrics!
            var cableLength = Distance.FromMeters(c_CableLengthToScan);
            // Read on the UI thread before the task starts, because the worker cannot touch the
            // control. An empty box gives 0 meters.
            var leadLength = Distance.FromMeters(this.m_LeadLengthUpDown.Value.GetValueOrDefault());

            Task.Factory.StartNew(() =>
            {
                try
                {
                    try
                    {
                        this.m_PortAssignerController.ConfigureCable(cableLength, leadLength);

                        this.UIInvoke(() =>
                            {
                                // Navigation happens only if ConfigureCable returned without
                                // throwing. On failure the user stays here with the error shown.
                                // The finally block still runs after navigating.
                                this.m_NavigationController.NavigateTo(this.m_ViewFactory.CreateScanZoneView());
                                this.UnregisterFromControllerEvents();
                            });
                    }
                    catch (PortAssignmentException ex)
                    {
                        this.ShowError(ex.Message);
                    }
                    catch (Exception ex)
                    {
                        var errorMessage = string.Format(Globalization.Resources.UnknownErrorText_ExMsg, m_PortAssignerController.NextZoneId, ex.Message);

                        this.ShowError(errorMessage);
                    }
                }
                finally
                {
                    this.GoToShowInstructionsUIState();
                }
            });
        }

        /// <summary>
        /// Shows the error UI with provided text.
        /// </summary>
        /// <param name="errorText">Textual representation of the error.</param>
        private void ShowError(string errorText)
        {
            // Asynchronous, so it can be called from the worker thread without blocking it.
            this.UIBeginInvoke(() =>
            {
                this.m_ErrorContent.Visibility = Visibility.Visible;
                this.m_ErrorTextBlock.Text = errorText;
            });
        }
        #endregion // Event handlers
    }
}
