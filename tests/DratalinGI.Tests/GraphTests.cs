/*
 * Tests the Graph control by drawing it into a bitmap and sampling pixels, and by driving its
 * mouse handlers through a subclass. NewGraph gives every graph a 400×300 size, a black plot area,
 * no legend and both axes fixed at 0 to 10, so a value maps to a known fraction of PlotRectangle.
 * The tests cover painting, auto scaling, drag zoom with the zoom menu, and repaints after
 * sub-component edits.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Dratalin.GI;
using Xunit;

namespace DratalinGI.Tests
{
	public class GraphTests
	{
		/// <summary>
		/// Exposes the mouse handlers, so a test can drag as a user does.
		/// </summary>
		private class MouseGraph : Graph
		{
			public void Drag(Point from, Point to)
			{
				OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0));
				OnMouseMove(new MouseEventArgs(MouseButtons.Left, 0, to.X, to.Y, 0));
				OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, to.X, to.Y, 0));
			}
		}

		/// <summary>
		/// The new() constraint lets the same setup build either a plain Graph or a MouseGraph.
		/// </summary>
		private static T NewGraph<T>(params Plot[] plots) where T : Graph, new()
		{
			T graph = new T();
			graph.Size = new Size(400, 300);
			graph.Legend.Visible = false;
			graph.PlotBackgroundColor = Color.Black;
			graph.Plots = plots;
			graph.XAxis.MinValue = 0;
			graph.XAxis.MaxValue = 10;
			graph.YLeftAxis.MinValue = 0;
			graph.YLeftAxis.MaxValue = 10;
			return graph;
		}

		private static Bitmap Draw(Graph graph)
		{
			Bitmap bmp = new Bitmap(graph.Width, graph.Height);
			graph.DrawToBitmap(bmp, new Rectangle(Point.Empty, graph.Size));
			return bmp;
		}

		private static bool Near(Bitmap bmp, int x, int y, Color color)
		{
			// Checks the pixel and the ones just above and below it, allowing a line to land one
			// pixel off.
			for (int dy = -1; dy <= 1; dy++)
				if (bmp.GetPixel(x, y + dy).ToArgb() == color.ToArgb())
					return true;
			return false;
		}

		[Fact]
		public void PaintShowsEachPlotWhereItsValuesAre()
		{
			Graph graph = NewGraph<Graph>(
				new Plot(Color.Red, true, PlotType.MultiColumnSingle, "bars", 0),
				new Plot(Color.Lime, true, PlotType.plLine, "line", 0));
			// Row 0 feeds the bars with values 0 and 10, and row 1 feeds the line at 2 and 2. A
			// quarter below the top, three quarters across is the tall bar (red) and a quarter
			// across is background (black). The line at 2 of 10 sits a fifth above the bottom.
			graph.YValues = new double[,] { { 0, 10 }, { 2, 2 } };

			Bitmap bmp = Draw(graph);
			Rectangle plot = graph.PlotRectangle;
			int high = plot.Top + plot.Height / 4;
			Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(plot.Left + plot.Width * 3 / 4, high).ToArgb());
			Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(plot.Left + plot.Width / 4, high).ToArgb());
			Assert.True(Near(bmp, plot.Left + plot.Width / 4, plot.Bottom - plot.Height / 5, Color.Lime));
		}

		[Fact]
		public void AutoScaleFitsItsAxisToTheDataAndLeavesAFixedAxis()
		{
			Plot right = new Plot(Color.Lime, true, PlotType.Line, "right", 1);
			Graph graph = NewGraph<Graph>(new Plot(Color.Red, true, PlotType.Line, "left", 0), right);
			graph.YLeftAxisAutoScale = true;
			graph.XAxisAutoScale = true;
			// The left axis fits its plot's values, 5 to 20, and X fits XSeriesValues, 2 to 7. The
			// right axis is not auto scaled, so it keeps its maximum of 10 despite values up to
			// 300.
			graph.YValues = new double[,] { { 5, 20, 12 }, { 100, 200, 300 } };
			graph.XSeriesValues = new double[,] { { 2, 3, 7 } };

			Draw(graph);
			Assert.Equal(5, graph.YLeftAxis.MinValue);
			Assert.Equal(20, graph.YLeftAxis.MaxValue);
			Assert.Equal(2, graph.XAxis.MinValue);
			Assert.Equal(7, graph.XAxis.MaxValue);
			Assert.Equal(10, graph.YRightAxis.MaxValue);
		}

		[Fact]
		public void DraggingZoomsInAndTheMenuZoomsBack()
		{
			MouseGraph graph = NewGraph<MouseGraph>(new Plot(Color.Red, true, PlotType.Line, "a", 0));
			graph.YValues = new double[,] { { 1, 9 } };
			graph.AllowZoom = true;
			graph.ZoomOutMenu = "Out";
			string events = "";
			graph.ZoomedIn += delegate { events += "in "; };
			graph.ZoomedOut += delegate { events += "out "; };
			graph.ZoomedNormal += delegate { events += "normal"; };
			Rectangle plot = graph.PlotRectangle;

			// A one-pixel drag is too small to zoom and raises no event.
			graph.Drag(new Point(plot.Left + 1, plot.Top + 1), new Point(plot.Left + 2, plot.Top + 2));
			Assert.Equal("", events);
			// Dragging from the top-left corner to half width at the bottom selects x 0 to 5 over
			// the full height, so X becomes 0 to 5 while Y stays at 0 to 10.
			graph.Drag(new Point(plot.Left, plot.Top), new Point(plot.Left + plot.Width / 2, plot.Bottom));
			Assert.Equal(0, graph.XAxis.MinValue, 1);
			Assert.Equal(5, graph.XAxis.MaxValue, 1);
			Assert.Equal(10, graph.YLeftAxis.MaxValue, 1);
			plot = graph.PlotRectangle;
			// The lower half of the zoomed area selects y 0 to 5.
			graph.Drag(new Point(plot.Left, plot.Top + plot.Height / 2), new Point(plot.Right, plot.Bottom));
			Assert.Equal(5, graph.YLeftAxis.MaxValue, 1);

			Assert.Equal("Out", graph.ZoomMenu.Items[0].Text);
			// Item 0, labelled from ZoomOutMenu, steps back one zoom, so Y returns to 10 while X
			// stays at 0 to 5. Item 1 then restores the unzoomed range.
			graph.ZoomMenu.Items[0].PerformClick();
			Assert.Equal(10, graph.YLeftAxis.MaxValue, 1);
			Assert.Equal(5, graph.XAxis.MaxValue, 1);
			graph.ZoomMenu.Items[1].PerformClick();
			Assert.Equal(10, graph.XAxis.MaxValue, 1);
			Assert.Equal("in in out normal", events);

			// With AllowZoom off, the same drag leaves X at 0 to 10.
			graph.AllowZoom = false;
			graph.Drag(new Point(plot.Left, plot.Top), new Point(plot.Left + plot.Width / 2, plot.Bottom));
			Assert.Equal(10, graph.XAxis.MaxValue, 1);
		}

		[Fact]
		public void SubComponentChangesRepaintTheirGraph()
		{
			Graph graph = NewGraph<Graph>(new Plot(Color.Red, true, PlotType.Line, "a", 0));
			// Reading Handle creates the window; without it Invalidate would raise no Invalidated
			// events to count.
			IntPtr handle = graph.Handle;
			int invalidated = 0;
			graph.Invalidated += delegate { invalidated++; };
			int top = graph.PlotRectangle.Top;

			graph.Title.Text = "A title";
			Assert.True(invalidated > 0);
			// A title takes space, so the plot area moves down.
			Assert.True(graph.PlotRectangle.Top > top);

			// A replacement axis is hooked too; the counter is reset after the assignment so only
			// the MaxValue edit counts.
			graph.XAxis = new XAxis();
			invalidated = 0;
			graph.XAxis.MaxValue = 50;
			Assert.True(invalidated > 0);
		}
	}
}
