/*
 * Runs a single scan against the unit from StandInUnit.Start, then tests the Graph menu and the
 * zoom buttons. The menu tests cover capture, clear, binary save and load of GraphData, and the
 * error box for an unreadable file. The zoom buttons change the X range, and a double click sets
 * the vertical marker and its readout.
 */
using System.IO;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>The Graph menu, the zoom buttons and the marker's readout, after a scan.</summary>
	public class GraphTests
	{
		[Fact]
		public void CapturesClearsSavesAndLoadsTheTrace()
		{
			string file = Path.Combine(Path.GetTempPath(), "SpiderConfigTests.dat");
			File.Delete(file);
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("btnScanSingle");
				app.WaitForScan();
				double[,] data = app.Field<double[,]>("GraphData");
				// Sample 400 of row 0, the live trace, is kept; capture copies it into row 1.
				double peak = data[0, 400];
				app.Click("GraphCapture");
				Assert.Equal(peak, data[1, 400]);

				app.ChooseFile(file);
				app.Click("mniSaveBinary");
				app.Click("GraphClear");
				Assert.Equal(new[] { true, true }, app.Field<bool[]>("GraphCleared"));
				// data is the form's own array, so clearing zeroes it in place and sets both
				// GraphCleared flags.
				Assert.Equal(0, data[0, 400]);

				app.ChooseFile(file);
				app.Click("mniLoadBinary");
				// Loading writes into the same array and marks row 0 as no longer cleared.
				Assert.Equal(peak, data[0, 400]);
				Assert.False(app.Field<bool[]>("GraphCleared")[0]);

				File.WriteAllText(file, "not a trace");
				app.ChooseFile(file);
				app.Click("mniLoadBinary");
				// A file of the wrong content gives one error box naming the file.
				Assert.Equal(new[] { "Error while reading from " + file }, app.Boxes);
			}
		}

		[Fact]
		public void ZoomsAndReadsTheMarker()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				app.Click("btnScanSingle");
				app.WaitForScan();
				var axis = app.Field<Dratalin.GI.Graph>("Graph").XAxis;
				// The normal view spans 100 to 1100, and zooming out widens it to 0 to 2100.
				Assert.Equal(new[] { 100.0, 1100 }, new[] { axis.MinValue, axis.MaxValue });
				app.Click("btnZoomOut");
				Assert.Equal(new[] { 0.0, 2100 }, new[] { axis.MinValue, axis.MaxValue });
				app.Click("btnZoomNormal");
				Assert.Equal(new[] { 100.0, 1100 }, new[] { axis.MinValue, axis.MaxValue });

				Zones.DoubleClickGraph(app, 200);
				var marker = app.Field<SpiderConfig.nmsVerticalMarker.VerticalMarker>("verticalMarker1");
				double x = app.Do(() => marker.IndexValue);
				// The marker lands within 2 of the double-clicked position 200.
				Assert.InRange(x, 198, 202);
				Assert.True(app.Do(() => marker.Visible));
				// The readout follows the pointer over the graph, so it is read once the pointer has left.
				app.Do(() => Cursor.Position = app.Field<Label>("lblY").PointToScreen(System.Drawing.Point.Empty));
				// GraphData is read at x * 2, two samples per unit of marker value; x is shown to
				// one decimal and y to none.
				string y = string.Format("{0:0}", app.Field<double[,]>("GraphData")[0, (int)(x * 2)]);
				app.WaitFor(() => app.Field<Label>("lblX").Text == string.Format("{0:0.0}", x) && app.Field<Label>("lblY").Text == y, seconds: 5);
			}
		}
	}
}
