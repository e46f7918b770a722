using System;
using System.ComponentModel;
using System.Linq;
using System.Threading.Tasks;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media.Animation;
using CALBETOR.Devices.Serial;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
	/// <summary>
	/// Interaction logic for ConfigureAPUView.xaml
	/// </summary>
	public partial class ConfigureAPUView : UserControl, IConfigureAPUView
	{
		private readonly bool m_IsInDesignMode;
		private readonly IViewFactory m_ViewFactory;
		private readonly INavigationController m_NavigationController;
		private readonly IPortAssignerController m_PortAssignerController;

		public ConfigureAPUView()
		{
			InitializeComponent();
		}

		public ConfigureAPUView(IViewFactory viewFactory, INavigationController navigationController, IPortAssignerController portAssignerController)
		{
			InitializeComponent();

			m_IsInDesignMode = DesignerProperties.GetIsInDesignMode(this);

			if (viewFactory == null || navigationController == null || portAssignerController == null)
				throw new ArgumentNullException();

			// Hide the error until there is something to show
			m_ErrorContent.Visibility = Visibility.Collapsed;

			m_ViewFactory = viewFactory;

			m_NavigationController = navigationController;
			m_NavigationController.ProgramClosingEvent += OnNavigationControllerProgramClosingEvent;

			m_PortAssignerController = portAssignerController;
			m_PortAssignerController.ConfiguringPortsEvent += OnConfiguringPortsEvent;
		}

		#region === Controller Event Handlers ===

		private void UnregisterFromControllerEvents()
		{
			m_NavigationController.ProgramClosingEvent -= OnNavigationControllerProgramClosingEvent;
			m_PortAssignerController.ConfiguringPortsEvent -= OnConfiguringPortsEvent;
		}

		#region === Navigation Controller ===

		/// <summary>
		/// Runs only while subscribed; returning false from the dialog cancels the close.
		/// </summary>
		private void OnNavigationControllerProgramClosingEvent(object sender, ProgramClosingEventArgs e)
		{
			var result = ConfirmExitWizard();
			if (!result)
			{
				// Cancel the program from closing
				e.CancelProgramClosing();
			}
		}

		#endregion

		#endregion

		private bool ConfirmExitWizard()
		{
			var dialog = m_ViewFactory.CreateExitWizardWarningDialog();
			dialog.Owner = Application.Current.MainWindow;
			// A null result is treated as not confirmed.
			return dialog.ShowDialog() ?? false;
		}

		private void ExitWizard()
		{
			// Unsubscribing before RequestProgramClose keeps this view's closing handler from
			// running, so the user is not asked to confirm a second time.
			UnregisterFromControllerEvents();

			// Disconnect from the APU
			m_PortAssignerController.DisconnectAPU();

			// Exit the program
			m_NavigationController.RequestProgramClose();
		}

		#region === UI Helpers ===

		private void ShowError(string errorText)
		{
			// Called from the save task, so the work is posted to the UI thread.
			this.UIBeginInvoke(() =>
			{
				// Show the error control on the page
				m_ErrorContent.Visibility = Visibility.Visible;
				m_ErrorTextBlock.Text = errorText;

				// Manage the UI state
				GoToConnectUIState();
			});
		}
		/// <summary>
		/// The error panel is left alone here, so an error stays visible in the connect state until
		/// the next configure attempt hides it.
		/// </summary>
		private void ClearUIState()
		{
			// Turn off all of the parts of the UI that we can control
			m_InstructionsContent.Visibility = Visibility.Collapsed;
			m_ConfiguringContent.Visibility = Visibility.Collapsed;
			m_ResultsContent.Visibility = Visibility.Collapsed;
			m_ZoneListContent.Visibility = Visibility.Collapsed;
			m_PortDiagramContent.Visibility = Visibility.Collapsed;
			m_ExitButton.Visibility = Visibility.Collapsed;
			m_ReturnToMenuButton.Visibility = Visibility.Collapsed;
			m_ConfigureButton.Visibility = Visibility.Collapsed;
		}

		private void GoToConnectUIState()
		{
			// Alert - this method may be called from multithreaded context
			this.UIInvoke(() =>
			{
				// Clear the UI state
				ClearUIState();

				// Show only the needed controls

				m_InstructionsContent.Visibility = Visibility.Visible;
				m_ZoneListContent.Visibility = Visibility.Visible;
				m_PortDiagramContent.Visibility = Visibility.Visible;
				m_ConfigureButton.Visibility = Visibility.Visible;
				m_ExitButton.Visibility = Visibility.Visible;
			});
		}

		private void GoToConfiguringUIState()
		{
			// Alert - this method may be called from multithreaded context
			this.UIInvoke(() =>
			{
				// Clear the UI state
				ClearUIState();

				// Progress bar

				m_ConfigurationProgressBar.Value = 0.0;

				// Show only the needed  controls
				m_ErrorContent.Visibility = Visibility.Collapsed;
				// A new attempt starts by clearing any earlier error.
				m_ConfiguringContent.Visibility = Visibility.Visible;
				m_ExitButton.Visibility = Visibility.Visible;
			});
		}
		/// <summary>
		/// Reached only after a successful save. It also drops the controller subscriptions and
		/// disconnects, so closing the program afterwards asks for no confirmation.
		/// </summary>
		private void GoToResultsUIState()
		{
			// Alert - this method may be called from multithreaded context
			this.UIInvoke(() =>
			{
				// Clear the UI state
				ClearUIState();

				// Show only the needed  controls
				m_ResultsContent.Visibility = Visibility.Visible;
				m_ZoneListContent.Visibility = Visibility.Visible;
				m_PortDiagramContent.Visibility = Visibility.Visible;
				m_ReturnToMenuButton.Visibility = Visibility.Visible;

				// Update the zone list
				PopulateZoneList(false);

				// Unregister from events
				UnregisterFromControllerEvents();

				// Disconnect from the APU
				m_PortAssignerController.DisconnectAPU();
			});
		}
		#endregion

		private void PopulateZoneList(bool showExternalDelayCoilWarning)
		{
			// Remove zone panels from the zone list
			m_ZoneList.Children.Clear();

			string portFormatString = Globalization.Resources.Port_PortName;
			// FD504 boxes label their ports as groups; the resource formats port.Name, such as
			// Port {0}.
			if (m_PortAssignerController.APUInfo.DistributionBoxType == DistributionBoxTypes.FD504)
				portFormatString = Globalization.Resources.Group_GroupName;

			// Flattens zones in port order; a port with no zones adds no items.
			var zones = from port in m_PortAssignerController.Ports
						from zone in port.Zones
						select new { zone = zone, portName = string.Format(portFormatString, port.Name) };
			foreach (var zone in zones)
			{
				var item = new CALBETOR.SPIDeR.PortAssignmentWizard.Controls.ZoneInfoItem(zone.zone, zone.portName);
				// The delay coil warning shows only before saving and is hidden on the results
				// page.
				item.ShowExternalDelayCoilNeededWarning = showExternalDelayCoilWarning;
				m_ZoneList.Children.Add(item);
			}
		}
		/// <summary>
		/// The diagram is rebuilt on every load; an unmatched box type keeps whatever content was
		/// there.
		/// </summary>
		private void OnViewLoaded(object sender, RoutedEventArgs e)
		{
			PopulateZoneList(true);

			// There are some odd bugs in the FD508 portdiagram when connected/disconnected a lot 
			// Create a new Port diagram so all are good
			if (m_PortAssignerController.DistributionBox is FD508DistributionBox)
			{
				CALBETOR.SPIDeR.PortAssignmentWizard.Controls.FD508PortDiagram PortDiagram = new CALBETOR.SPIDeR.PortAssignmentWizard.Controls.FD508PortDiagram();
				PortDiagram.DistributionBox = m_PortAssignerController.DistributionBox as FD508DistributionBox;
				m_PortDiagramContent.Content = PortDiagram;  
			}
			else if (m_PortAssignerController.DistributionBox is FD504DistributionBox)
			{
				CALBETOR.SPIDeR.PortAssignmentWizard.Controls.FD504PortDiagram PortDiagram = new CALBETOR.SPIDeR.PortAssignmentWizard.Controls.FD504PortDiagram();
				PortDiagram.DistributionBox = m_PortAssignerController.DistributionBox as FD504DistributionBox;
				m_PortDiagramContent.Content = PortDiagram;
			}
			else if (m_PortAssignerController.DistributionBox is DB32DistributionBox)
			{
				CALBETOR.SPIDeR.PortAssignmentWizard.Controls.DB32PortDiagram PortDiagram = new CALBETOR.SPIDeR.PortAssignmentWizard.Controls.DB32PortDiagram();
				PortDiagram.DistributionBox = m_PortAssignerController.DistributionBox as DB32DistributionBox;
				m_PortDiagramContent.Content = PortDiagram; 
			}

			GoToConnectUIState();
		}
		private void OnExitButtonClick(object sender, RoutedEventArgs e)
		{
			var result = ConfirmExitWizard();
			if (result)
			{
				ExitWizard();
			}
		}

		private void OnConfigureButtonClick(object sender, RoutedEventArgs e)
		{
			// Indicate that we are configuring
			GoToConfiguringUIState();

			// Run the automatic configuration task asynchronously so we don't lock up the UI
			Task.Factory.StartNew(() =>
			  {
				  // Every exception is caught here; in .NET 4.0 an unobserved task exception ends
				  // the process when the task is finalized.
				  try
				  {
					  // Save by automatically reading and then writing port assignments
					  m_PortAssignerController.SavePortConfiguration();

					  // Move to the results state
					  GoToResultsUIState();
				  }
				  catch (PortAssignmentException ex)
				  {
					  ShowError(ex.Message);
				  }
				  catch (Exception ex)
				  {
					  // PortAssignmentException messages are shown as they are; anything else is
					  // wrapped in the unknown error text.
					  var errorText = string.Format(Globalization.Resources.UnknownErrorText_ExMsg, m_PortAssignerController.NextZoneId, ex.Message);
					  ShowError(errorText);
				  }
			  });
		}

		private void OnConfiguringPortsEvent(object sender, ProgressReportedEventArgs e)
		{
			this.UIBeginInvoke(() =>
			{
				// The bar keeps the default 0 to 100 range, so e.Progress is read on that scale;
				// values outside it are coerced to the ends.
				m_ConfigurationProgressBar.Value = e.Progress;
			});
		}

		private void OnReturnToMenuButtonClick(object sender, RoutedEventArgs e)
		{
			ExitWizard();
		}
	}
}
