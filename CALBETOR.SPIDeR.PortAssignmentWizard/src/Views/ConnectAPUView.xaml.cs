/*
 * A wizard page that, when Next is pressed, runs the controller's APU connection on a background
 * task while a busy indicator shows and the buttons are disabled. On success it moves to the cable
 * setup view on the UI thread; on failure it shows the message in an error area and stays. While
 * the page is active, it handles the navigation controller's closing event so that closing asks
 * for confirmation. It unsubscribes when the user exits or after it navigates onward.
 */
#region Using

using System;
using System.ComponentModel;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Controls;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.Utilities.Extensions;

#endregion

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
	/// <summary>
	/// Interaction logic for ConnectAPUView.xaml
	/// </summary>
	public partial class ConnectAPUView : UserControl, IConnectAPUView
	{
		#region Member Variables

		/// <summary>
		/// Set in both constructors; the parameterless constructor throws unless this is true.
		/// </summary>
		private readonly bool m_IsInDesignMode;
		private readonly IViewFactory m_ViewFactory;
		private readonly INavigationController m_NavigationController;
		private readonly IPortAssignerController m_PortAssignerController;

		#endregion

		#region Constructors

		/// <summary>
		///   Constructor used by the WPF designer when display in the design-time mode.
		/// </summary>
		public ConnectAPUView()
		{
			this.InitializeComponent();
			m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

			if (!m_IsInDesignMode)
			{
				throw new InvalidOperationException("Parameter less constructor only valid at design time.");
			}
		}

		/// <summary>
		/// Creates the view with its dependencies.
		/// </summary>
		public ConnectAPUView(IViewFactory viewFactory, INavigationController navigationController,
			IPortAssignerController portAssignerController)
		{
			this.InitializeComponent();
			m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

			if (viewFactory == null || navigationController == null || portAssignerController == null)
			{
				throw new ArgumentNullException();
			}

			// Hide error area until needed.
			m_ErrorContent.Visibility = Visibility.Collapsed;

			// Save references to arguments as member variables.
			m_ViewFactory = viewFactory;
			m_NavigationController = navigationController;
			// The handler is removed in ExitWizard and after successful navigation; otherwise it
			// would keep being invoked for a page no longer shown.
			m_NavigationController.ProgramClosingEvent += OnNavigationControllerProgramClosingEvent;
			m_PortAssignerController = portAssignerController;
		}

		#endregion

		#region Event Handlers

		private void OnNavigationControllerProgramClosingEvent(object sender, ProgramClosingEventArgs e)
		{
			bool close = ConfirmExitWizard();
			if (!close)
			{
				// Cancels the close when the dialog did not return true.
				e.CancelProgramClosing();
			}
		}

		#endregion

		#region Private Methods

		private bool ConfirmExitWizard()
		{
			var dialog = m_ViewFactory.CreateExitWizardWarningDialog();
			dialog.Owner = Application.Current.MainWindow;
			// A null dialog result counts as not confirmed.
			return dialog.ShowDialog() ?? false;
		}

		private void ExitWizard()
		{
			// Unsubscribed before requesting the close, so this page's handler does not ask again
			// about an exit already confirmed.
			m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;
			m_NavigationController.RequestProgramClose();
		}

		private void ShowError(string errorText)
		{
			Action displayError = () =>
				{
					// Display error information.
					m_ErrorContent.Visibility = Visibility.Visible;
					m_ErrorTextBlock.Text = errorText;
				};

			// Called from the background task in OnNextButtonClick, so the controls are touched
			// through UIBeginInvoke rather than directly.
			this.UIBeginInvoke(displayError);
		}

		private void UpdateUIBusy(bool isBusy)
		{
			Action updateBusy = () =>
				{
					// Update UI accordingly
					m_BusyIndicator.IsBusy = isBusy;
					m_ExitButton.IsEnabled = !isBusy;
					m_NextButton.IsEnabled = !isBusy;
				};

			// Called both from the click handler and from the task's finally block, so the change
			// goes through UIInvoke.
			this.UIInvoke(updateBusy);
		}

		#endregion

		#region Button Click Event Handlers

		private void OnExitButtonClick(object sender, RoutedEventArgs e)
		{
			bool exit = ConfirmExitWizard();
			if (exit)
			{
				ExitWizard();
			}
		}

		private void OnNextButtonClick(object sender, RoutedEventArgs e)
		{
			UpdateUIBusy(true);
			// Hides any error left from a previous attempt.
			m_ErrorContent.Visibility = Visibility.Collapsed;

			Task.Factory.StartNew(() =>
				{
					try
					{
						// Runs off the UI thread so the UI stays responsive during the connection.
						m_PortAssignerController.ConnectAPU();

						this.UIInvoke(() =>

							{
								m_NavigationController.NavigateTo(m_ViewFactory.CreateSetupCableView());
								m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;
							});
					}
					catch (PortAssignmentException ex)
					{
						ShowError(ex.Message);
					}
					catch (Exception ex)
					{
						// Unexpected exceptions become localized text built from the controller's
						// NextZoneId and the exception message.
						string errorText = string.Format(CALBETOR.SPIDeR.PortAssignmentWizard.Globalization.Resources.UnknownErrorText_ExMsg, m_PortAssignerController.NextZoneId, ex.Message);
						ShowError(errorText);
					}
					finally
					{
						// Runs after both success and failure, re-enabling Exit and Next so the
						// user can retry after an error.
						UpdateUIBusy(false);
					}
				});
		}

		#endregion
	}
}
