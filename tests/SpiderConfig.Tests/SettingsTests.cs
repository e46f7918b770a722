/*
 * Runs the configuration program against the simulated unit. It checks both the form's controls
 * and what the unit itself holds, read back through oAPU.
 */
using System.Linq;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>Read and write the unit's settings, scans and the calibration sweep.</summary>
	public class SettingsTests
	{
		/// <summary>
		/// Fills a 55-slot buffer with the unit's peaks and keeps only the first n that the call
		/// reports.
		/// </summary>
		static int[] UnitPeaks(App app)
		{
			var peaks = new int[55];
			int n = app.Do(() => app.Form.COM_ConfigScreen.oAPU.GetAPUPeaks(ref peaks));
			return peaks.Take(n).ToArray();
		}

		[Fact]
		public void ReadsTheSettings()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				// The value is set on the unit directly, so only a read can bring 1500 into the
				// form.
				app.Do(() => app.Form.COM_ConfigScreen.oAPU.PutAPUCableLength(1500));
				app.Click("APUReadButton");
				Assert.Equal(1500, app.Field<NumericUpDown>("CableLenNumUpDown").Value);
			}
		}

		[Fact]
		public void WritesAnInsertedCenterPointAndPollsTheStatus()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("btnScanSingle");
				app.WaitForScan();
				Zones.DoubleClickGraph(app, 230);
				app.Click("InsertButton");
				double inserted = Zones.Points(app)[2];
				// Graph clicks land on the nearest pixel, so the inserted point is only near 230
				// m.
				Assert.InRange(inserted, 228, 232);
				app.Click("APUWriteButton");
				app.WaitForScan();
				// The unit keeps each point as (metres - 100) * 2. So 150, 200 and 265 m become
				// 100, 200 and 330, and a point at about 230 m becomes about 260.
				Assert.Equal(new[] { 100, 200, (int)((inserted - 100) * 2), 330 }, UnitPeaks(app));
				Assert.Equal(new[] { "APU adjustment completed" }, app.Boxes);
				Assert.True(app.TrailHas("Zone Map = 0, 1, 2, 0"));
			}
		}

		[Fact]
		public void ScansOnceThenContinuouslyUntilStopped()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("btnScanSingle");
				app.WaitForScan();
				// The reflection at 200 m stands well above the noise.
				Assert.True(app.Do(() => app.Field<double[,]>("GraphData")[0, 400]) > 30);
				Assert.True(app.Do(() => app.Field<double[,]>("GraphData")[0, 500]) < 10);
				// and is drawn there on the graph.
				Assert.InRange(Zones.TraceHeight(app, 200), 0.3, 1);
				Assert.InRange(Zones.TraceHeight(app, 230), 0.01, 0.2);

				app.Click("btnScanCont");
				Assert.Equal("Stop Scan", app.Do(() => app.Field<Button>("btnScanCont").Text));
				// Lets a few scans run before the second click stops them.
				System.Threading.Thread.Sleep(1500);
				app.Click("btnScanCont");
				app.WaitForScan();
				Assert.Equal("Continuous Scan", app.Do(() => app.Field<Button>("btnScanCont").Text));
				Assert.Empty(app.Boxes);
			}
		}

		[Fact]
		public void ConfigureFindsTheReflectionsAndWritesThem()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("CalibrateButton");
				app.WaitForScan();
				Assert.Equal(new[] { "System Reconfiguration requested", "Configuration scan completed, user action required" }, app.Boxes);
				Assert.Equal(new[] { 110.0, 306, 502, 698, 894, 1095 }, Zones.Points(app));
				app.Click("APUWriteButton");
				app.WaitForScan();
				// The same formula applies here: 110 m gives 20 and 1095 m gives 1990.
				Assert.Equal(new[] { 20, 412, 804, 1196, 1588, 1990 }, UnitPeaks(app));
				Assert.True(app.Do(() => app.Field<bool>("bCalibrationDone")));
			}
		}
	}
}
