/*
 * Exercises the static SPIDeRCommands parsers and formatters on reply strings, with no unit
 * connected. Well-formed replies give typed values, and malformed ones throw InvalidDataException,
 * or ArgumentException for a rejected set reply. The last test covers the center points map rule
 * and the DSP version lookup for map support.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using Xunit;

namespace DevicesSerial.Tests
{
    public class SPIDeRCommandsTests
    {
        [Fact]
        public void ParsesTheRepliesTheUnitSends()
        {
            // Each parser takes the whole reply, key and all, and returns only the value after it.
            Assert.Equal("FD525", SPIDeRCommands.ParseGetModelCommandResponse("MODEL=FD525"));
            // The version comes from the token after "v", and the text after the comma is not part
            // of the result; a token without "v" is rejected.
            Assert.Equal(new Version(2, 9, 1), SPIDeRCommands.ParseGetDSPVersionCommandResponse("DSP v2.9.1, Jan 1 2015"));
            Assert.Equal(Distance.FromMeters(2500), SPIDeRCommands.ParseGetCableLengthCommandResponse("CABLELEN=2500"));

            // Doubled metres: reference first, noise floor last.
            var cp = SPIDeRCommands.ParseGetCenterPointsCommandResponse("CPN=40,200,310,500");
            // Worked example: the values are doubled metres, so 40 gives a 20 m reference, 200 and
            // 310 give points at 100 and 155 m, and the last value, 500, gives a 250 m noise
            // floor.
            Assert.Equal(20, cp.Reference.TotalMeters);
            Assert.Equal(new[] { 100.0, 155 }, cp.Points.Select(p => p.TotalMeters));
            Assert.Equal(250, cp.NoiseFloor.TotalMeters);
            // Formatting the parsed set gives back the exact reply string, so get and set round
            // trip.
            Assert.Equal("CPN=40,200,310,500", SPIDeRCommands.SetCenterPointsCommand(cp));
            // The factory default set reads as no center points.
            Assert.Null(SPIDeRCommands.ParseGetCenterPointsCommandResponse("CPN=100,200,330"));

            // A repeated index in a map reply, as in "0,1,1,3", is rejected instead.
            Assert.Equal(new[] { 0, 2, 1, 3 }, SPIDeRCommands.ParseGetCenterPointsMapCommandResponse("CPN MAP=0,2,1,3"));
            Assert.Equal(BiasStatuses.Raise, SPIDeRCommands.ParseGetApuStatusCommandResponse("APUSTATUS=4,0,0").BiasStatus);
            // An unknown status code gives BiasStatuses.Unknown rather than an exception, while a
            // reply with too few fields does throw.
            Assert.Equal(BiasStatuses.Unknown, SPIDeRCommands.ParseGetApuStatusCommandResponse("APUSTATUS=9,0,0").BiasStatus);
            Assert.True(SPIDeRCommands.ParseGetTECEnableCommandResponse("TEC Control Enabled? Y"));
            Assert.False(SPIDeRCommands.ParseGetAutoLaserPowerCommandResponse("Automatic Laser Power Control? N"));
            // The channel number in the reply is checked against the requested channel; the same
            // reply parsed for TECBias throws.
            Assert.Equal(1234, SPIDeRCommands.ParseGetDACValueCommandResponse(DACChannel.LaserCurrent, "DAC Channel [1] = 1234"));
            // An empty reply to a set command counts as success.
            SPIDeRCommands.ValidateSetCableLengthCommandResponse("");

            // The unit's dotted lengths read the same under a comma-decimal culture.
            CultureInfo culture = Thread.CurrentThread.CurrentCulture;
            // Under de-DE the decimal separator is a comma, so this checks that dotted lengths do
            // not depend on the thread culture.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
            try
            {
                Assert.Equal(12.5, SPIDeRCommands.ParseGetCableLengthCommandResponse("CABLELEN=12.5").TotalMeters);
                Assert.Equal(3.5, SPIDeRCommands.ParseGetLeadLengthCommandResponse("LEADLEN=3.5").TotalMeters);
            }
            finally
            {
                // Restored in finally so a failing assert does not leave later tests running under
                // de-DE.
                Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void RejectsMalformedReplies()
        {
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetModelCommandResponse("ERROR"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetDSPVersionCommandResponse("DSP 2.9.1 x"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetCableLengthCommandResponse("CABLELEN=long"));
            // Two values are too few, whereas three, the factory default set, parse to null.
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetCenterPointsCommandResponse("CPN=40,500"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetCenterPointsCommandResponse("CPN=40,x,500"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetCenterPointsMapCommandResponse("CPN MAP=0,1,1,3"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetApuStatusCommandResponse("APUSTATUS=1"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetTECEnableCommandResponse("TEC Control Enabled? maybe"));
            Assert.Throws<InvalidDataException>(() => SPIDeRCommands.ParseGetDACValueCommandResponse(DACChannel.TECBias, "DAC Channel [1] = 1234"));
            Assert.Throws<ArgumentException>(() => SPIDeRCommands.ValidateSetDACValueCommandResponse("Bad command"));
        }

        [Fact]
        public void CenterPointsMapRules()
        {
            // A map that does not start at 0 or holds an index past its length is invalid, and the
            // two-entry map {0,1} is rejected as well.
            Assert.True(SPIDeRCommands.IsCenterPointMapValid(new[] { 0, 2, 1, 3 }));
            Assert.False(SPIDeRCommands.IsCenterPointMapValid(new[] { 0, 1 }));
            Assert.False(SPIDeRCommands.IsCenterPointMapValid(new[] { 1, 0, 2 }));
            Assert.False(SPIDeRCommands.IsCenterPointMapValid(new[] { 0, 5, 2 }));

            // Support is not monotonic: 2.7.1 has it, 2.8.3 does not, and 2.9.0 does again, so the
            // lookup is more than a minimum-version check.
            Assert.Equal(FeatureSupport.None, SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(new Version("2.7.0")));
            Assert.Equal(FeatureSupport.Full, SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(new Version("2.7.1")));
            Assert.Equal(FeatureSupport.None, SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(new Version("2.8.3")));
            Assert.Equal(FeatureSupport.Full, SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(new Version("2.9.0")));
        }
    }
}
