using System;
using System.Linq;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using Xunit;

namespace DevicesSerial.Tests
{
    public class DistributionBoxTests
    {
        private static string PortOf(IDistributionBox box, ZoneInfo zone)
        {
            return box.Ports.Single(p => p.Zones.Contains(zone)).Name;
        }

        [Fact]
        public void DB32SpreadsEqualZonesOverItsPortsThenAddsDelayCoil()
        {
            var box = new DB32DistributionBox();
            var zones = Enumerable.Range(1, 5).Select(id => new ZoneInfo(id, Distance.FromMeters(300))).ToList();
            int added = 0;
            box.ZoneAddedEvent += (s, e) => added++;

            zones.ForEach(box.AssignZone);

            // Each zone loses the 75 m test port coil once. Equal zones can't share a port (0 m apart),
            // so they take ports A-D (25 m apart); the fifth fits nowhere until it gets 25 m of coil.
            Assert.All(zones, z => Assert.Equal(225, z.Length.TotalMeters));
            Assert.Equal(new[] { "A", "B", "C", "D", "D" }, zones.Select(z => PortOf(box, z)));
            Assert.Equal(new[] { 0.0, 0, 0, 0, 25 }, zones.Select(z => z.ExternalDelayCoil.TotalMeters));
            Assert.Equal(5, added);
            Assert.Equal(32, box.MaxZones);
        }

        [Fact]
        public void FD504TakesOneZoneAPortAndRefusesWhenFull()
        {
            var box = new FD504DistributionBox();
            var zones = new[] { 300, 100, 200, 100 }.Select((m, i) => new ZoneInfo(i + 1, Distance.FromMeters(m))).ToList();

            zones.ForEach(box.AssignZone);

            // Shortest first, port by port; lengths are kept, as the box has no test port coil.
            Assert.Equal(new[] { "D", "A", "C", "B" }, zones.Select(z => PortOf(box, z)));
            Assert.Equal(300, zones[0].Length.TotalMeters);
            Assert.Throws<InvalidOperationException>(() => box.AssignZone(new ZoneInfo(5, Distance.FromMeters(50))));
            Assert.Equal(4, box.ZoneCount);
        }

        [Fact]
        public void FD508RefusesAZoneTwiceAndNull()
        {
            var box = new FD508DistributionBox();
            var zone = new ZoneInfo(1, Distance.FromMeters(100));
            box.AssignZone(zone);

            Assert.Throws<InvalidOperationException>(() => box.AssignZone(zone));
            Assert.Throws<ArgumentNullException>(() => box.AssignZone(null));
            Assert.Equal(1, box.ZoneCount);
        }
    }
}
