/*
 * Drives a MockSPIDeR through the ISPIDeR interface. Running a configuration before Connect must
 * throw. After a 100 m cable length is set, the run returns the reflection samples and raises
 * progress events plus one completion event. The test also checks the reported distribution box
 * type and that a center points map with a repeated entry is refused.
 */
using System;
using System.Collections.Generic;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using Xunit;

namespace DevicesSerial.Tests
{
    public class MockSPIDeRTests
    {
        [Fact]
        public void RunsAConfigurationAndRaisesItsReflectionGraphEvents()
        {
            ISPIDeR apu = new MockSPIDeR();
            Assert.Throws<InvalidOperationException>(() => apu.RunConfiguration());
            apu.Connect("any");
            apu.SetCableLength(Distance.FromMeters(100));
            var progress = new List<double>();
            AcquiredReflectionGraphEventArgs done = null;
            // The handlers are attached before the run, and the asserts read what they collected
            // once RunConfiguration has returned.
            apu.AcquiringReflectionGraphEvent += (s, e) => progress.Add(e.Progress);
            apu.AcquiredReflectionGraphEvent += (s, e) => done = e;

            var reflections = apu.RunConfiguration();

            // 0.5 m apart over 100 m; progress every 10 samples, then the final event at 1.0.
            Assert.Equal(200, reflections.Count);
            Assert.Equal(99.5, reflections[199].Distance.TotalMeters);
            Assert.Equal(20, progress.Count);
            // The last progress event carries 0.955 rather than 1.0, and 1.0 appears only on the
            // completion event checked next.
            Assert.Equal(0.955, progress[19], 3);
            Assert.Equal(1.0, done.Progress);
            Assert.Equal(200, done.LightIntensities.Count);
            Assert.Equal(DistributionBoxTypes.DB32, apu.GetInfo().DistributionBoxType);
            Assert.Throws<ArgumentException>(() => apu.SetCenterPointsMap(new[] { 0, 2, 2, 3 }));
        }
    }
}
