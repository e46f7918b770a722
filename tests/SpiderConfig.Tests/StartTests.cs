/*
 * Starts the program with and without the simulated unit. The connection dialog, ConfigScreen, is
 * driven by a handler registered with When, which runs once the dialog shows. Where given, App's
 * second argument is a condition on the program's trail, such as reaching file only mode, or
 * always false where the program exits from the dialog.
 */
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>The connection dialog at start and from APU > Connection.</summary>
	public class StartTests
	{
		/// <summary>Presses a button of the connection dialog once its port scan has ended.</summary>
		static void AfterScan(App app, Form screen, params string[] buttons)
		{
			// Buttons are pressed only once the info box reports " found", which marks the end of
			// the port scan.
			app.WaitFor(() => screen.Field<TextBox>("tbxInfo").Text.Contains(" found"));
			foreach (string button in buttons)
				app.Do(() => screen.Field<Button>(button).PerformClick());
		}

		[Fact]
		public void ConnectsToTheOnlyUnitAndReadsIt()
		{
			using (var unit = StandInUnit.Start())
			using (var app = new App())
			{
				// With exactly one unit, the program connects at start with no message box and
				// loads the unit's lead, cable length and points.
				Assert.True(app.Form.COM_ConfigScreen.IsConnected);
				Assert.Equal(unit.PortName, app.Form.COM_ConfigScreen.oAPU.APU_Info.COM_port);
				Assert.Empty(app.Boxes);
				Assert.Equal(100, app.Field<NumericUpDown>("LeadLenNumUpDown").Value);
				Assert.Equal(1000, app.Field<NumericUpDown>("CableLenNumUpDown").Value);
				Assert.Equal(new[] { 150.0, 200, 265 }, Zones.Points(app));
			}
		}

		[Fact]
		public void WithoutAUnitRunsInFileOnlyMode()
		{
			using (new NoUnit())
			using (var app = new App(a => a.When("ConfigScreen", f => AfterScan(a, f, "btnDone")),
				a => a.TrailHas("file only mode")))
			{
				// Done with no unit leads to the single File-only question. After it, calibration
				// is off and the file menu is on.
				Assert.Equal(new[] { "Use File-only mode?" }, app.Boxes);
				Assert.False(app.Field<Button>("CalibrateButton").Enabled);
				Assert.True(app.Field<ToolStripMenuItem>("FileMenu").Enabled);
			}
		}

		[Fact]
		public void RefusesFirmwareBelowItsMinimum()
		{
			using (StandInUnit.Start("--firmware", "2.3.1"))
			using (var app = new App(a => a.When("ConfigScreen", f =>
				{
					// Here the dialog's first message box, not the info text, is the sign to press
					// Done.
					a.WaitFor(() => a.Boxes.Count > 0, false);
					a.Do(() => f.Field<Button>("btnDone").PerformClick());
				}), a => a.TrailHas("file only mode")))
			{
				Assert.Equal(new[] { "Unsupported version", "Use File-only mode?" }, app.Boxes);
				Assert.False(app.Form.COM_ConfigScreen.IsConnected);
			}
		}

		[Fact]
		public void ConnectWaitsForTheFirstScan()
		{
			using (var screen = new ConfigScreen())
			{
				// Disconnect is pressed right after Show, and the screen is still not connected
				// afterwards.
				screen.Show();
				screen.Field<Button>("btnDisconnect").PerformClick();
				Assert.False(screen.IsConnected);
			}
		}

		[Fact]
		public void ExitFromTheConnectionDialogEndsTheProgram()
		{
			using (new NoUnit())
			using (var app = new App(a => a.When("ConfigScreen", f => AfterScan(a, f, "btnExit")), a => false))
			{
				Assert.True(app.Exited);
				Assert.Equal(new[] { "Confirmation" }, app.Boxes);
			}
		}

		[Fact]
		public void ReconnectsFromTheApuMenu()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				// The handler is registered before the menu click and runs on the UI thread. It
				// presses disconnect, then the same button again, then Done.
				app.When("ConfigScreen", f => app.Do(() =>
				{
					f.Field<Button>("btnDisconnect").PerformClick();
					Assert.False(app.Form.COM_ConfigScreen.IsConnected);
					f.Field<Button>("btnDisconnect").PerformClick();
					f.Field<Button>("btnDone").PerformClick();
				}));
				app.Click("connectToolStripMenuItem");
				Assert.True(app.Form.COM_ConfigScreen.IsConnected);
				Assert.True(app.TrailHas("Reinitializing application data"));
				Assert.True(app.Field<Button>("CalibrateButton").Enabled);
				// After the reconnect, exit still asks about unwritten changes.
				app.Do(() => app.Field<NumericUpDown>("LeadLenNumUpDown").Value = 300);
				app.Answers.Enqueue("No");
				app.Click("exitToolStripMenuItem");
				Assert.False(app.Exited);
				Assert.Equal(new[] { "Warning" }, app.Boxes);
			}
		}
	}
}
