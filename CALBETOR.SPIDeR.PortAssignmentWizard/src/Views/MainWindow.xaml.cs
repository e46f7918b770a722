/*
 * Main window that shows whichever page the navigation controller reports, shows a header chosen
 * by the connected APU's model, and, when the -d option is on, offers a button that opens the
 * diagnostics window. Navigation and connection events are handed to UIBeginInvoke before they
 * change controls. Closing the window is allowed only if the navigation controller agrees, and a
 * program-closed event from it closes the window.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Threading;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    /// The main window of the program.
    /// </summary>
    public partial class MainWindow : Window
    {
        private readonly bool m_IsInDesignMode;
        private readonly IViewFactory m_ViewFactory;
        private readonly INavigationController m_NavigationController;
        /// <summary>
        /// Created only when diagnostics are enabled; otherwise it stays null and the diagnostics
        /// button is collapsed.
        /// </summary>
        private readonly IDiagnosticsWindow m_DiagnosticsWindow;
        private readonly IPortAssignerController m_PortAssignerController;

        /// <summary>
        /// The constructor only valid for the WPF designer.
        /// </summary>
        public MainWindow()
        {
            InitializeComponent();

            m_IsInDesignMode = System.ComponentModel.DesignerProperties
                                        .GetIsInDesignMode(this);

            if (!m_IsInDesignMode)
            {
                throw new InvalidOperationException("Parameter less constructor only valid at design time.");
            }
        }

        /// <summary>
        /// Initializes the window and configures it properly for the application.
        /// </summary>
        public MainWindow(IViewFactory viewFactory, INavigationController navigationController, IPortAssignerController portAssignerController, CALBETOR.SPIDeR.PortAssignmentWizard.Controllers.ISettingsController settingsController)
        {
            InitializeComponent();

            m_IsInDesignMode = System.ComponentModel.DesignerProperties
                                        .GetIsInDesignMode(this);

            if (viewFactory == null)
            {
                // Only viewFactory is checked here; the other arguments are used without a null
                // check.
                throw new ArgumentNullException();
            }

            m_ViewFactory = viewFactory;

            m_NavigationController = navigationController;
            // Subscribed before NavigateTo below, so a navigation event raised for the welcome
            // view reaches the handler that fills the content area.
            m_NavigationController.NavigatedEvent += OnNavigationControllerNavigatedEvent;
            m_NavigationController.ProgramClosedEvent += OnNavigationControllerProgramClosedEvent;

            if (settingsController.CommandLineOptions.EnableDiagnostics)
            {
                m_DiagnosticsWindow = m_ViewFactory.CreateDiagnosticsWindow();
                // The button is shown only when a diagnostics window exists, so its click handler
                // never sees a null window.
                m_DiagnosticsButton.Visibility = Visibility.Visible;
            }
            else
            {
                m_DiagnosticsButton.Visibility = Visibility.Collapsed;
            }
            
            m_NavigationController.NavigateTo(m_ViewFactory.CreateWelcomeView());

            m_PortAssignerController = portAssignerController;
            m_PortAssignerController.APUConnectedEvent += OnAPUConnectedEvent;
            m_PortAssignerController.APUDisconnectedEvent += OnAPUDisconnectedEvent;
        }

        private void OnNavigationControllerNavigatedEvent(object sender, NavigatedEventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                m_Content.Content = e.CurrentPage;
            }, DispatcherPriority.Normal);
        }

        private void OnNavigationControllerProgramClosedEvent(object sender, EventArgs e)
        {
            // Runs Close, which raises OnWindowClosing, so the navigation controller is still
            // asked whether closing may go ahead.
            this.UIBeginInvoke(Close, DispatcherPriority.Normal);
        }

        private void OnAPUDisconnectedEvent(object sender, EventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                HideHeaders();
                m_DefaultHeader.Visibility = Visibility.Visible;
            }, DispatcherPriority.Normal);
        }

        private void OnAPUConnectedEvent(object sender, APUConnectedEventArgs e)
        {
           this.UIBeginInvoke(() => {
                // Hides every header first so that exactly one is visible. The model is matched by
                // exact text, so any other value, for example "FD525R" or "HC508SM", falls through
                // to the default header.
                HideHeaders();
                switch (e.APUInfo.Model)
                {
                    case "FD525":
                        m_FD525Header.Visibility = Visibility.Visible;
                        break;
                    case "FD508":
                        m_FD508Header.Visibility = Visibility.Visible;
                        break;
                    case "HC508":
                        m_HC508Header.Visibility = Visibility.Visible;
                        break;
                    case "SL508":
                        m_SL508Header.Visibility = Visibility.Visible;
                        break;
                    case "SL508SM":
                        m_SL508SMHeader.Visibility = Visibility.Visible;
                        break;
                    case "FD504":
                        m_FD504Header.Visibility = Visibility.Visible;
                        break;
                    case "SL504":
                        m_SL504Header.Visibility = Visibility.Visible;
                        break;
                    default:
                        m_DefaultHeader.Visibility = Visibility.Visible;
                        break;
                }
            }, DispatcherPriority.Normal);
        }

        private void HideHeaders()
        {
            m_DefaultHeader.Visibility = Visibility.Collapsed;
            m_FD525Header.Visibility = Visibility.Collapsed;
            m_FD508Header.Visibility = Visibility.Collapsed;
            m_HC508Header.Visibility = Visibility.Collapsed;
            m_SL508Header.Visibility = Visibility.Collapsed;
            m_SL508SMHeader.Visibility = Visibility.Collapsed;
            m_FD504Header.Visibility = Visibility.Collapsed;
            m_SL504Header.Visibility = Visibility.Collapsed;
        }

        /// <summary>
        /// The owner is set after loading because WPF does not accept as owner a window that has
        /// not yet been shown.
        /// </summary>
        private void OnWindowLoaded(object sender, RoutedEventArgs e)
        {
            if (m_DiagnosticsWindow != null)
            {
                m_DiagnosticsWindow.Owner = this;
            }
        }

        private void OnDiagnosticsButtonClick(object sender, RoutedEventArgs e)
        {
            m_DiagnosticsWindow.Show();
        }

        /// <summary>
        /// Cancels the close whenever RequestProgramClose returns false, leaving the window open.
        /// </summary>
        private void OnWindowClosing(object sender, CancelEventArgs e)
        {
            var canClose = m_NavigationController.RequestProgramClose();

            e.Cancel = !canClose;
        }
    }
}
