/*
 * Modal confirmation window for leaving the wizard: clicking Yes sets DialogResult true and closes
 * it, and the IDialog members forward ShowDialog and Owner to the Window's own.
 */
using System.Windows;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
	/// <summary>
	/// Interaction logic for ExitWizardWarningDialog.xaml
	/// </summary>
	public partial class ExitWizardWarningDialog : Window, IExitWizardWarningDialog
	{
		public ExitWizardWarningDialog()
		{
			InitializeComponent();
		}

		#region === Event Handlers ===

		#region === Form ===

		/// <summary>
		/// Only this handler sets a true result, so any other way of closing counts as declining to
		/// exit.
		/// </summary>
		private void OnYesButtonClick(object sender, RoutedEventArgs e)
		{
			// Close the dialog indicating OK was selected
			this.DialogResult = true;
			this.Close();
		}

		#endregion

		#endregion

		#region IDialog Members

		/// <summary>
		/// Blocks until the window closes, then returns its DialogResult.
		/// </summary>
		bool? IDialog.ShowDialog()
		{
			return this.ShowDialog();
		}

		Window IDialog.Owner
		{
			get { return this.Owner; }
			set { this.Owner = value; }
		}

		#endregion
	}
}
