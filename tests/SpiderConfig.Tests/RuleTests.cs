/*
 * Tests ZoneGrid on its own in a plain Form, comparing whole grids through State's text, and then
 * the program's IsOkayToWrite check against the simulated unit. xUnit builds a new instance for
 * every fact, so each one gets a fresh form and grid from the constructor.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using StandIn.TestSupport;
using Xunit;

namespace SpiderConfig.Tests
{
	/// <summary>The zone grid's editing rules, and the checks before a write.</summary>
	public class RuleTests : IDisposable
	{
		readonly Form form = new Form();
		readonly ZoneGrid grid = new ZoneGrid();

		public RuleTests()
		{
			form.Controls.Add(grid);
			form.Show();
			grid.Setup();
			grid.ZoneReorderingEnabled = true;
		}

		public void Dispose()
		{
			form.Dispose();
		}

		string State()
		{
			// Writes each row as centre point and zone, e.g. "100:0 200:1", so a whole grid
			// compares as one string.
			return string.Join(" ", Enumerable.Range(0, grid.Count).Select(i => grid.GetCenterPoint(i) + ":" + grid.GetZone(i)));
		}

		[Fact]
		public void InsertRenumbersTheZonesAfterThePoint()
		{
			grid.Load(new double[] { 100, 200, 300, 400 });
			grid.InsertCenterPoint(2, 250);
			Assert.Equal("100:0 200:1 250:2 300:3 400:0", State());
			// Past the last row, 450 becomes the new zone-0 end and 400 takes zone 4.
			grid.InsertCenterPoint(5, 450);
			Assert.Equal("100:0 200:1 250:2 300:3 400:4 450:0", State());
			grid.InsertCenterPoint(0, 50);
			Assert.Equal("50:0 100:1 200:2 250:3 300:4 400:5 450:0", State());
			Assert.False(grid.HasZoneMapConflicts);
		}

		[Fact]
		public void InsertAndRemoveKeepTheSelectedRecord()
		{
			grid.Load(new double[] { 100, 200, 300, 400, 500 });
			// Row 3 holds 400. The insert at 2 moves it to row 4 and the removal at 1 moves it
			// back, and the selection follows it both times.
			grid.SelectCenterPoint(3);
			grid.InsertCenterPoint(2, 250);
			grid.RemoveCenterPoint(1);
			Assert.Equal(new[] { 3 }, Enumerable.Range(0, grid.Count).Where(i => grid.Rows[i].Selected));
			Assert.Equal(400, grid.GetCenterPoint(3));
			// Entering a row raises the grid's SelectionChanged, here with no handler.
			grid.CurrentCell = grid[0, 1];
		}

		[Fact]
		public void RemoveRenumbersAndKeepsReferenceReflectorAndNoiseFloor()
		{
			grid.Load(new double[] { 100, 200, 300, 400, 500 });
			grid.RemoveCenterPoint(2);
			Assert.Equal("100:0 200:1 400:2 500:0", State());
			grid.RemoveCenterPoint(0);
			Assert.Equal("200:0 400:1 500:0", State());
			// With one numbered zone left between the two zone-0 rows, the removal leaves the grid
			// as it was.
			grid.RemoveCenterPoint(1);
			Assert.Equal("200:0 400:1 500:0", State());
		}

		[Fact]
		public void ReorderedZonesShowConflictsAndResetToTheirOrder()
		{
			grid.Load(new double[] { 100, 200, 300, 400, 500 }, new[] { 0, 3, 1, 2, 0 });
			Assert.Equal("100:0 200:3 300:1 400:2 500:0", State());
			Assert.False(grid.HasDefaultOrdering);
			grid.RemoveCenterPoint(1);
			Assert.Equal("100:0 300:1 400:2 500:0", State());
			// Giving row 2 the zone info of entry 1 of A_ZoneNames makes two rows claim one zone.
			// MarkConflictingCells, called by name through Call, then flags the clash.
			grid.A_GridData[2].Zone_inf = grid.A_ZoneNames[1].ZoneInf;
			grid.Call("MarkConflictingCells");
			Assert.True(grid.HasZoneMapConflicts);
			grid.ResetZoneOrdering();
			Assert.Equal("100:0 300:1 400:2 500:0", State());
			Assert.False(grid.HasZoneMapConflicts);
			Assert.True(grid.HasDefaultOrdering);
			grid.SetZone(1, 2);
			Assert.Equal("100:0 300:2 400:2 500:0", State());
			grid.ResetZoneOrdering();
			Assert.Equal("100:0 300:1 400:2 500:0", State());
		}

		[Fact]
		public void WritingIsRefusedForDuplicateZonesAndAskedForClosePoints()
		{
			using (StandInUnit.Start())
			using (var app = new App())
			{
				var unitGrid = app.Field<ZoneGrid>("zoneGrid");
				app.Do(() => unitGrid.Load(new double[] { 100, 200, 300, 400 }, new[] { 0, 1, 1, 0 }));
				Assert.False((bool)app.Call("IsOkayToWrite"));
				// 200 and 205 lie 5 m apart and raise "Cable Problem". Cancel refuses the write,
				// and the next call, with no answer queued, goes ahead.
				app.Do(() => unitGrid.Load(new double[] { 100, 200, 205, 400 }));
				app.Answers.Enqueue("Cancel");
				Assert.False((bool)app.Call("IsOkayToWrite"));
				Assert.True((bool)app.Call("IsOkayToWrite"));
				app.Do(() => unitGrid.Load(new double[] { 100, 200, 300, 400 }));
				Assert.True((bool)app.Call("IsOkayToWrite"));
				Assert.Equal(new[] { "Cannot write invalid settings", "Cable Problem", "Cable Problem" }, app.Boxes);
			}
		}
	}
}
