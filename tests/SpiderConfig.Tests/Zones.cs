using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace SpiderConfig.Tests
{
	static class Zones
	{
		public static double[] Points(App app)
		{
			return app.Do(() => { var g = app.Field<ZoneGrid>("zoneGrid"); return Enumerable.Range(0, g.Count).Select(g.GetCenterPoint).ToArray(); });
		}

		/// <summary>
		/// How high the live trace (red) is drawn at the given distance, as a share of the plot's
		/// height.
		/// </summary>
		public static double TraceHeight(App app, double metres)
		{
			return app.Do(() =>
			{
				var graph = app.Field<Dratalin.GI.Graph>("Graph");
				Rectangle plot = graph.PlotRectangle;
				int x = plot.Left + (int)Math.Round((metres - graph.XAxis.MinValue) * plot.Width / (graph.XAxis.MaxValue - graph.XAxis.MinValue));
				using (var bitmap = new Bitmap(graph.Width, graph.Height))
				{
					graph.DrawToBitmap(bitmap, new Rectangle(0, 0, graph.Width, graph.Height));
					for (int y = plot.Top; y < plot.Bottom; y++)
						for (int dx = -2; dx <= 2; dx++)
							if (bitmap.GetPixel(x + dx, y).ToArgb() == Color.Red.ToArgb())
								return (plot.Bottom - y) / (double)plot.Height;
				}
				return 0.0;
			});
		}

		/// <summary>Double-clicks the graph where the X axis shows the given distance.</summary>
		public static void DoubleClickGraph(App app, double metres)
		{
			app.Do(() =>
			{
				var graph = app.Field<Dratalin.GI.Graph>("Graph");
				Rectangle plot = graph.PlotRectangle;
				double min = graph.XAxis.MinValue, max = graph.XAxis.MaxValue;
				int x = plot.Left + (int)Math.Round((metres - min) * plot.Width / (max - min));
				Cursor.Position = graph.PointToScreen(new Point(x, plot.Top + plot.Height / 2));
				graph.Call("OnDoubleClick", EventArgs.Empty);
			});
		}
	}
}
