/*
 * Runs the serial SPIDeR class against the unit from StandInUnit.Start over its PortName. The test
 * connects, sets a cable length, runs a configuration and reads the center points found. It checks
 * that a fresh unit reports none before the run and four after it, with 2000 graph samples
 * returned.
 */
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using StandIn.TestSupport;
using Xunit;

namespace DevicesSerial.Tests
{
    public class SPIDeRTests
    {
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
            }
        }
    }
}
