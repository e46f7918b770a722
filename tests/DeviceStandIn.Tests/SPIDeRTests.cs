using System;
using System.Linq;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using StandIn.TestSupport;
using Xunit;

namespace DeviceStandIn.Tests
{
	[Collection("stand-in")]
	public class SPIDeRTests
	{
		[Fact]
		public void ScanFindsTheUnitWithItsModelAndVersion()
		{
			using (var unit = StandInUnit.Start())
			{
				SPIDeRInfo info = SPIDeR.Scan().Single();
				Assert.Equal(unit.PortName, info.Port);
				Assert.Equal("FD525", info.Model);
				Assert.Equal(new Version(2, 13, 41), info.DSPVersion);
				Assert.Equal(25, info.MaxZones);
				Assert.Equal(FeatureSupport.Full, info.CenterPointsMapFeatureSupport);
			}
		}

		[Fact]
		public void RunConfigurationReturnsTheReflectionGraph()
		{
			using (var unit = StandInUnit.Start())
			{
				var spider = new SPIDeR();
				spider.Connect(unit.PortName);
				// A new unit has no center points of its own.
				Assert.Null(spider.GetReflectionCenterPoints());
				spider.SetCableLength(new Distance(1000));

				var graph = spider.RunConfiguration();
				ReflectionCenterPoints found = spider.GetReflectionCenterPoints();
				spider.Disconnect();

				Assert.Equal(2000, graph.Count);
				Assert.Equal(4, found.Points.Count);
				foreach (Distance point in found.Points.Concat(new[] { found.Reference }))
				{
					var peak = graph[(int)(point.TotalMeters * 2)];
					Assert.Equal(point.TotalMeters, peak.Distance.TotalMeters);
					Assert.True(peak.Intensity > 5 * graph[(int)(point.TotalMeters * 2) + 50].Intensity, "no peak at " + point.TotalMeters);
				}
			}
		}
	}
}
