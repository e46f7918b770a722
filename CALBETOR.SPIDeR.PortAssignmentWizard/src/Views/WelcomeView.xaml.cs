/*
 * A WPF control for the wizard's first page that asks the user to confirm before the program
 * closes, whether the close comes from its Exit button or from the navigation controller's closing
 * event. The runtime constructor takes a view factory and a navigation controller and subscribes
 * to the controller's closing event. The handler is detached before a confirmed exit and after
 * moving on to the connect view, so this page then stops answering close requests.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    ///     Interaction logic for WelcomeView.xaml
    /// </summary>
    public partial class WelcomeView : UserControl, IWelcomeView
    {
        #region Constructors
        /// <summary>
        /// Parameterless constructor for the designer only; at run time it throws after
        /// InitializeComponent.
        /// </summary>
        public WelcomeView()
        {
            InitializeComponent();

            this.m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

            if (!this.m_IsInDesignMode)
            {
                throw new InvalidOperationException("Parameter less constructor only valid at design time.");
            }
        }

        public WelcomeView(IViewFactory viewFactory, INavigationController navigationController)
        {
            InitializeComponent();

            this.m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

            // Checked before subscribing, so a failed construction leaves no handler attached to
            // the controller.
            if (viewFactory == null || navigationController == null)
            {
                throw new ArgumentNullException();
            }

            this.m_ViewFactory = viewFactory;

            this.m_NavigationController = navigationController;
            this.m_NavigationController.ProgramClosingEvent += OnNavigationControllerProgramClosingEvent;
        }

        #endregion

        #region Private methods
        /// <summary>
        /// Closing goes ahead only when the user confirms; any other answer cancels it.
        /// </summary>
        private void OnNavigationControllerProgramClosingEvent(object sender, ProgramClosingEventArgs e)
        {
            bool confirmedChoice = this.ConfirmExitWizard();

            if (!confirmedChoice)
            {
                e.CancelProgramClosing();
            }
        }
        private bool ConfirmExitWizard()
        {
            var confirmDialog = this.m_ViewFactory.CreateExitWizardWarningDialog();

            confirmDialog.Owner = Application.Current.MainWindow;

            // A dialog closed without a result yields null, which counts as not confirmed.
            return confirmDialog.ShowDialog() ?? false;
        }

        private void ExitWizard()
        {
            // Detached before the close request, so this view no longer cancels or re-asks on
            // closing events.
            this.m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;

            this.m_NavigationController.RequestProgramClose();
        }

        private void OnExitButtonClick(object sender, RoutedEventArgs e)
        {
            bool confirmedChoice = this.ConfirmExitWizard();

            if (confirmedChoice)
            {
                this.ExitWizard();
            }
        }

        private void OnNextButtonClick(object sender, RoutedEventArgs e)
        {

            this.m_NavigationController.NavigateTo(this.m_ViewFactory.CreateConnectAPUView());
            // The handler stays attached while NavigateTo runs.
            this.m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;
        }
        #endregion


        #region Private fields
        private readonly bool m_IsInDesignMode;
        private readonly IViewFactory m_ViewFactory;
        private readonly INavigationController m_NavigationController;
        #endregion
    }
}
