/*
 * Runs SPIDeRConfig through App against the unit from StandInUnit.Start. The tests cover the
 * Advanced form's writes, factory defaults, zone reordering in the zone grid, the Terminal window
 * and Set Time. Each test reads results back from the program's APU object and touches the UI only
 * through app.Do on the program's thread. Message box titles collect in app.Boxes and are answered
 * by default, so the Boxes asserts fix the confirmations a user sees.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>The APU menu's Advanced, Terminal and Set Time, and zone reordering.</summary>
	public class AdvancedTests
	{
		/// <summary>
		/// Opens Advanced from the menu, then takes the form from the main form's frmA field and
		/// requires it to be visible.
		/// </summary>
		static frmAdvanced OpenAdvanced(App app)
		{
			app.Click("advancedToolStripMenuItem");
			var advanced = app.Field<frmAdvanced>("frmA");
			Assert.True(app.Do(() => advanced.Visible));
			return advanced;
		}

		[Fact]
		public void WritesTheDefaultLaserCurrentAndFaultThreshold()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				frmAdvanced advanced = OpenAdvanced(app);
				// The laser current label shows 60 before any edit.
				Assert.Equal("60", app.Do(() => advanced.Field<Label>("lblLaserIValue").Text));
				app.Do(() =>
				{
					advanced.DefLaserI = 70;
					advanced.FaultThresholdValue = 40;
				});
				// The main form's write button blinks while changes wait.
				Assert.True(app.Do(() => app.Field<Timer>("TMR_Write").Enabled));
				app.Do(() => advanced.Field<Button>("btnWrite").PerformClick());
				app.WaitForScan();
				APUInterface.APUInterface apu = app.Form.COM_ConfigScreen.oAPU;
				// The threshold reads back from the unit as 13107, a different figure from the 40
				// entered on the form.
				Assert.Equal(13107, app.Do(() => apu.GetAPUFaultThreshold()));
				Assert.Equal(70, app.Do(() => apu.GetDefLaser()));
				// Two confirmations for the write come first, then the box shown when the
				// configuration scan ends.
				Assert.Equal(new[] { "Confirm", "Confirm parameter change", "Configuration scan completed, user action required" }, app.Boxes);
			}
		}

		[Fact]
		public void FactoryDefaultsResetTheUnit()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				// The lead length is moved away from 100 first, so the reset is visible in both
				// the form and the unit.
				app.Do(() => app.Form.COM_ConfigScreen.oAPU.PutAPULeadLength(500));
				frmAdvanced advanced = OpenAdvanced(app);
				app.Do(() => advanced.Field<Button>("btnFactoryDefaults").PerformClick());
				// After the two confirmations the splash form shows, and the lead length is back
				// to 100 in the form and the unit.
				Assert.Equal(new[] { "Confirm", "Set Factory Defaults" }, app.Boxes);
				Assert.Contains("Splash", app.Seen);
				Assert.Equal(100, app.Field<NumericUpDown>("LeadLenNumUpDown").Value);
				Assert.Equal(100, app.Do(() => app.Form.COM_ConfigScreen.oAPU.GetAPULeadLength()));
			}
		}

		/// <summary>Picks a zone in a row's zone combo box as a user does, and ends the edit.</summary>
		static void Pick(App app, ZoneGrid grid, int row, string zone)
		{
			app.Do(() =>
			{
				// Column 2 holds the zone combo, and its editing control exists only once an edit
				// has begun on that cell.
				grid.CurrentCell = grid.Rows[row].Cells[2];
				Assert.True(grid.BeginEdit(false));
				var combo = (ComboBox)grid.EditingControl;
				Assert.Equal(grid.Rows[row].Cells[2].FormattedValue, combo.Text);
				combo.SelectedIndex = combo.FindStringExact(zone);
				// EndEdit commits the pick so the grid sees the new zone and rechecks for
				// conflicts.
				Assert.True(grid.EndEdit());
			});
		}

		[Fact]
		public void ReordersZonesAndWritesTheMap()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				// A calibration scan fills the grid with reflectors first; its first and last rows
				// show "-" and are not edited.
				app.Click("CalibrateButton");
				app.WaitForScan();
				frmAdvanced advanced = OpenAdvanced(app);
				app.Do(() => advanced.Field<CheckBox>("chkZoneReordering").Checked = true);
				Assert.True(app.Do(() => app.Field<Button>("m_ResetZoneOrderButton").Visible));
				var grid = app.Field<ZoneGrid>("zoneGrid");
				Assert.IsType<DataGridViewComboBoxColumn>(grid.Columns[2]);
				// Swap the zones of the first two reflectors in their combo boxes; a pick that
				// duplicates another reflector's zone is marked red until it is undone.
				Func<string> shown = () => app.Do(() => string.Join(" ", grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[2].FormattedValue)));
				// Giving row 1 zone 2 duplicates row 2, which is marked red.
				Pick(app, grid, 1, "2");
				Assert.Equal("- 2 2 3 4 -", shown());
				Assert.True(app.Do(() => grid.HasZoneMapConflicts && grid.Rows[2].Cells[2].Style.BackColor == System.Drawing.Color.Red));
				// Giving row 2 zone 1 completes the swap and clears the conflict.
				Pick(app, grid, 2, "1");
				Assert.Equal("- 2 1 3 4 -", shown());
				Assert.False(app.Do(() => grid.HasZoneMapConflicts));
				app.Click("APUWriteButton");
				app.WaitForScan();
				var map = new int[55];
				// GetCPNmap fills the array and returns how many entries it wrote.
				int n = app.Do(() => app.Form.COM_ConfigScreen.oAPU.GetCPNmap(map));
				Assert.Equal(new[] { 0, 2, 1, 3, 4, 5 }, map.Take(n));
				app.Click("m_ResetZoneOrderButton");
				// The reset puts the edited rows back in ascending order, and the grid reports
				// zone 0 for the last row.
				Assert.Equal(new[] { 0, 1, 2, 3, 4, 0 }, app.Do(() => Enumerable.Range(0, grid.Count).Select(grid.GetZone).ToArray()));
			}
		}

		[Fact]
		public void TheTerminalSendsCommandsInAdvancedMode()
		{
			// The Terminal item is available only when config.ini in the product's common data
			// folder sets MODE=ADVANCED. Any existing file is saved and put back afterwards.
			string ini = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
				typeof(SpiderConfigForm).Assembly.GetCustomAttribute<AssemblyProductAttribute>().Product, "config.ini");
			Directory.CreateDirectory(Path.GetDirectoryName(ini));
			string saved = File.Exists(ini) ? File.ReadAllText(ini) : null;
			File.WriteAllText(ini, "[SYSTEM]\r\nMODE=ADVANCED\r\n");
			string output = null;
			try
			{
				using (StandInUnit.Start())
				using (var app = new App())
				{
					Assert.True(app.Do(() => app.Field<ToolStripMenuItem>("tsmniTerminal").Available));
					// Registered before the click so the terminal is served as soon as it shows;
					// the handler sends ?LEADLEN, keeps the output and closes the window.
					app.When("frmTerminal", f => app.Do(() =>
					{
						f.Field<TextBox>("txtCommand").Text = "?LEADLEN";
						f.Field<Button>("btnSend").PerformClick();
						output = f.Field<TextBox>("txtOutput").Text;
						f.Close();
					}));
					app.Click("tsmniTerminal");
				}
			}
			finally
			{
				if (saved == null)
					File.Delete(ini);
				else
					File.WriteAllText(ini, saved);
			}
			// Asserted after config.ini is restored, so a failure cannot leave the advanced
			// setting behind.
			Assert.Contains("LEADLEN=100", output);
		}

		[Fact]
		public void SetsTheUnitsTime()
		{
			var time = new DateTime(2030, 1, 2, 3, 4, 0);
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.When("SetAPUTime", f => app.Do(() =>
				{
					f.Field<DateTimePicker>("dtpNew").Value = time;
					f.Field<Button>("btnOK").PerformClick();
				}));
				app.Click("setAPUTimeToolStripMenuItem");
				// Allows up to a minute between setting the time and reading it back.
				Assert.InRange(app.Do(() => app.Form.COM_ConfigScreen.oAPU.GetAPUDateTime()), time, time.AddMinutes(1));
			}
		}
	}
}
