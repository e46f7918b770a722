/*
 * Saves the main form's lead and cable lengths, center points and zone map to a .cfg through File
 * > Save, checking its text keys and a .dat written beside it. Reading the unit then overwrites
 * the form, and loading the file brings the saved values back. The second test saves the TrailBox
 * action log as lines and clears it. app.ChooseFile answers the file dialogs.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>File > Save / Load of a .cfg, and the action log.</summary>
	public class FileTests
	{
		[Fact]
		public void TheConfigFileRoundTripsLengthsPointsAndZoneMap()
		{
			string file = Path.Combine(Path.GetTempPath(), "SpiderConfigTests.cfg");
			File.Delete(file);
			using (StandInUnit.Start())
			using (var app = new App())
			{
				var grid = app.Field<ZoneGrid>("zoneGrid");
				app.Do(() =>
				{
					app.Field<NumericUpDown>("LeadLenNumUpDown").Value = 300;
					app.Field<NumericUpDown>("CableLenNumUpDown").Value = 2000;
					// Loads five center points and their zones straight into the grid, without a
					// scan.
					grid.Load(new[] { 310, 400.5, 600, 800, 2290 }, new[] { 0, 2, 3, 1, 0 });
				});
				app.ChooseFile(file);
				app.Click("saveAPUSettingsToolStripMenuItem1");
				string text = File.ReadAllText(file);
				Assert.Contains("OFFSET=300", text);
				// The lead length is saved under OFFSET, and each list is written as comma-space
				// separated values with a trailing comma.
				Assert.Contains("CPN=310, 400.5, 600, 800, 2290,", text);
				Assert.Contains("CPNMAP=0, 2, 3, 1, 0,", text);
				Assert.True(File.Exists(file + ".dat"));

				// Reading the unit puts the lead length back to 100, so the later load has a
				// visible effect.
				app.Click("APUReadButton");
				Assert.Equal(100, app.Field<NumericUpDown>("LeadLenNumUpDown").Value);
				app.ChooseFile(file);
				app.Click("loadAPUSettingsToolStripMenuItem");
				Assert.Equal(300, app.Field<NumericUpDown>("LeadLenNumUpDown").Value);
				Assert.Equal(2000, app.Field<NumericUpDown>("CableLenNumUpDown").Value);
				Assert.Equal(new[] { 310, 400.5, 600, 800, 2290 }, Zones.Points(app));
				Assert.Equal(new[] { 0, 2, 3, 1, 0 }, app.Do(() => Enumerable.Range(0, grid.Count).Select(grid.GetZone).ToArray()));
				// No message box appears anywhere in the round trip.
				Assert.Empty(app.Boxes);
			}
		}

		[Fact]
		public void SavesAndClearsTheActionLog()
		{
			string file = Path.Combine(Path.GetTempPath(), "SpiderConfigTests.txt");
			File.Delete(file);
			using (StandInUnit.Start())
			using (var app = new App())
			{
				var trail = app.Field<ListBox>("TrailBox");
				string[] lines = app.Do(() => trail.Items.Cast<string>().ToArray());
				app.ChooseFile(file);
				app.Click("mniSave");
				// Each list item becomes one line of the file, in the same order.
				Assert.Equal(lines, File.ReadAllLines(file));
				app.Click("mniClearAll");
				Assert.Equal(0, app.Do(() => trail.Items.Count));
			}
		}
	}
}
