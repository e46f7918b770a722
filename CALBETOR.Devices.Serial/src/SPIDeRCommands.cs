/*
 * Builds the text commands for the serial device and turns its text replies into typed values,
 * with one region per setting. Parse methods check that the reply holds the expected tag, strip
 * it, convert what is left and throw InvalidDataException on bad data. Validate methods treat any
 * non-empty reply to a set command as a device error. Other members map a model string to fixed
 * device facts and hold constants for streamed graph and time-domain data. The class holds no
 * state of its own, so its methods are independent of one another.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using CALBETOR.Utilities;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    internal static class SPIDeRCommands
    {
        #region generic (commands)

        public static string NewLineSequence
        {
            get { return "\r\n"; }
        }

        /// <summary>
        /// The prompt is the same two-character line break followed by a '&gt;' character.
        /// </summary>
        public static string Prompt
        {
            get { return "\r\n>"; }
        }

        #endregion generic

        #region model (commands)

        public static string GetModelCommand
        {
            get { return "?MODEL"; }
        }

        public const bool IsGetModelCommandResponseOnNewLine = true;

        /// <summary>
        /// Replace strips every "MODEL=" occurrence and does not stop at a leading one, so any text
        /// before the tag stays in the result. For example, "MODEL=ABC" gives "ABC". The
        /// Lookup...FromModel methods then compare that text exactly.
        /// </summary>
        public static string ParseGetModelCommandResponse(string response)
        {
            if (response == null || response.Contains("MODEL=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid model response '{0}'", response));
            }

            return response.Replace("MODEL=", String.Empty);
        }

        #endregion model

        #region version (commands)

        public static string GetDSPVersionCommand
        {
            get { return "?VER"; }
        }

        public const bool IsGetDSPVersionCommandResponseOnNewLine = false;

        /// <summary>
        /// The reply has to be space-separated words whose second word is a 'v'-prefixed version
        /// ending in a comma, with at least three words in all. Anything else throws
        /// InvalidDataException.
        /// </summary>
        public static Version ParseGetDSPVersionCommandResponse(string response)
        {
            if (response == null || response == String.Empty)
            {
                throw new InvalidDataException(String.Format("Invalid DSP version response '{0}'", response));
            }

            // Splitting on single spaces puts the version in the second word. For example, "DSP
            // v1.2.3, build" passes, while doubled spaces would leave empty words and shift the
            // version out of place.
            var responseParts = response.Split(' ');

            if (responseParts.Length < 3 || responseParts[1].StartsWith("v") == false || responseParts[1].EndsWith(",") == false)
            {
                throw new InvalidDataException(String.Format("Invalid DSP version response '{0}'", response));
            }

            // This drops the leading 'v' and the trailing comma, so "v1.2.3," becomes "1.2.3"
            // before Version.TryParse reads it.
            var versionString = responseParts[1].Substring(1, responseParts[1].Length - 2);

            Version version;
            var parsed = Version.TryParse(versionString, out version);

            if (parsed == false)
            {
                throw new InvalidDataException(String.Format("Invalid DSP version response '{0}'", response));
            }

            return version;
        }

        #endregion version

        #region serial number (commands)

        public static string GetSerialNumberCommand
        {
            get { return "?SERNUM"; }
        }

        public const bool IsGetSerialNumberCommandResponseOnNewLine = true;

        public static string ParseGetSerialNumberCommandResponse(string response)
        {
            if (response == null || response.Contains("SERNUM=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid serial number response '{0}'", response));
            }

            return response.Replace("SERNUM=", String.Empty);
        }

        #endregion serial number

        #region cable length (commands)

        public static string GetCableLengthCommand
        {
            get { return "?CABLELEN"; }
        }

        public const bool IsGetCableLengthCommandResponseOnNewLine = true;

        /// <summary>
        /// The text after the tag is read as meters. Float plus AllowThousands accepts surrounding
        /// spaces, a sign, an exponent and commas as group separators, so "1,200" reads as 1200 m.
        /// </summary>
        public static Distance ParseGetCableLengthCommandResponse(string response)
        {
            if (response == null || response.Contains("CABLELEN=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid cable length response '{0}'", response));
            }

            var responseValue = response.Replace("CABLELEN=", String.Empty);

            double cableLengthMeters;
            // Parsed with the invariant culture, like the center points, so "12.5" reads the same
            // in every locale.
            var parsed = Double.TryParse(responseValue, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out cableLengthMeters);

            if (parsed == false)
            {
                throw new InvalidDataException(String.Format("Invalid cable length response '{0}'", response));
            }

            return new Distance(cableLengthMeters);
        }

        public static string SetCableLengthCommand(Distance cableLength)
        {
            // F0 rounds to whole meters, so 1234.6 m goes out as "CABLELEN=1235" and a later get
            // returns 1235 m. The invariant culture keeps the text the same whatever the thread's
            // locale.
            return String.Format(CultureInfo.InvariantCulture, "CABLELEN={0:F0}", cableLength.TotalMeters);
        }

        public const bool IsSetCableLengthCommandResponseOnNewLine = false;

        /// <summary>
        /// A set command succeeds only when the device says nothing: a null or empty reply passes.
        /// Any other text is taken as the device's error and thrown as ArgumentException. Every
        /// Validate method below follows this same rule.
        /// </summary>
        public static void ValidateSetCableLengthCommandResponse(string response)
        {
            if (response != null && response != String.Empty)
            {
                throw new ArgumentException(String.Format("Error setting cable length. Response: '{0}'", response));
            }
        }

        #endregion cable length

        #region lead length (commands)

        public static string GetLeadLengthCommand
        {
            get { return "?LEADLEN"; }
        }

        public const bool IsGetLeadLengthCommandResponseOnNewLine = true;

        /// <summary>
        /// This follows the cable length parser: tag check, invariant-culture number, and the value
        /// taken as meters.
        /// </summary>
        public static Distance ParseGetLeadLengthCommandResponse(string response)
        {
            if (response == null || response.Contains("LEADLEN=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid lead length response '{0}'", response));
            }

            var responseValue = response.Replace("LEADLEN=", String.Empty);

            double leadLengthMeters;
            var parsed = Double.TryParse(responseValue, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out leadLengthMeters);

            if (parsed == false)
            {
                throw new InvalidDataException(String.Format("Invalid lead length response '{0}'", response));
            }

            return new Distance(leadLengthMeters);
        }

        public static string SetLeadLengthCommand(Distance leadLength)
        {
            // As with cable length, the value is rounded to whole meters with no decimals.
            return String.Format(CultureInfo.InvariantCulture, "LEADLEN={0:F0}", leadLength.TotalMeters);
        }

        public const bool IsSetLeadLengthCommandResponseOnNewLine = false;

        public static void ValidateSetLeadLengthCommandResponse(string response)
        {
            if (response != null && response != String.Empty)
            {
                throw new ArgumentException(String.Format("Error setting lead length. Response: '{0}'", response));
            }
        }

        #endregion lead length

        #region reflection center points (commands)

        public static string GetCenterPointsCommand
        {
            get { return "?CPN"; }
        }

        public const bool IsGetCenterPointsCommandResponseOnNewLine = true;

        /// <summary>
        /// This turns a comma list into a reference distance, zero or more points, and a noise
        /// floor. It returns null for one fixed layout, so callers must accept a null result.
        /// </summary>
        public static ReflectionCenterPoints ParseGetCenterPointsCommandResponse(string response)
        {
            if (response == null || response.Contains("CPN=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid center points response '{0}'", response));
            }

            var responseValue = response.Replace("CPN=", String.Empty);
            var responseParts = responseValue.Split(',');

            // At least three values are needed. The first is the reference and the last is the
            // noise floor, and everything between becomes Points, so exactly three values give one
            // point.
            if (responseParts.Length < 3)
            {
                throw new InvalidDataException(String.Format("Invalid number of center points in response '{0}'", response));
            }

            try
            {
                // Each raw value is halved to get meters. For example, "CPN=100,250,330" yields a
                // reference of 50 m, one point at 125 m and a noise floor of 165 m.
                var rawCenterPointMeters =
                    from s in responseParts
                    select new Distance(Double.Parse(s, CultureInfo.InvariantCulture) / 2.0);

                var centerPoints = rawCenterPointMeters.ToList();

                var cp = new ReflectionCenterPoints();
                cp.Reference = centerPoints[0];
                cp.NoiseFloor = centerPoints[centerPoints.Count - 1];

                for (var z = 1; z < centerPoints.Count - 1; z++)
                {
                    cp.Points.Add(centerPoints[z]);
                }

                // Workaround for Accuracy, PDS, FD525, FD525R and FD508 Distribution Box TickData.dat
                if (cp.Points.Count == 1 && cp.Reference.TotalMeters == 50 && cp.NoiseFloor.TotalMeters == 165 && cp.Points[0].TotalMeters == 100)
                {
                    // For that exact layout the parsed set is discarded and null is returned in
                    // its place.
                    return null;
                }

                return cp;
            }
            catch (Exception e)
            {
                // Any failure inside the try, such as a non-numeric or overflowing entry, is
                // rethrown as InvalidDataException with the original exception kept as the inner
                // one.
                throw new InvalidDataException(String.Format("Invalid center points response '{0}'", response), e);
            }
        }

        /// <summary>
        /// This is the inverse of the parser. It doubles each distance and writes it with no
        /// decimals, reference first and noise floor last, so 62.5 m goes out as "125". Distances
        /// that are not a multiple of half a meter get rounded. An empty Points list gives only two
        /// values.
        /// </summary>
        public static string SetCenterPointsCommand(ReflectionCenterPoints centerPoints)
        {
            var strBld = new StringBuilder();

            strBld.Append("CPN=");
            strBld.Append((2.0 * centerPoints.Reference.TotalMeters).ToString("F0", CultureInfo.InvariantCulture));
            strBld.Append(",");

            foreach (var centerPoint in centerPoints.Points)
            {
                strBld.Append((2.0 * centerPoint.TotalMeters).ToString("F0", CultureInfo.InvariantCulture));
                strBld.Append(",");
            }

            strBld.Append((2.0 * centerPoints.NoiseFloor.TotalMeters).ToString("F0", CultureInfo.InvariantCulture));
            return strBld.ToString();
        }

        public const bool IsSetCenterPointsCommandResponseOnNewLine = false;

        public static void ValidateSetCenterPointsCommandResponse(string response)
        {
            if (response != null && response != String.Empty)
            {
                throw new ArgumentException(String.Format("Error setting reflection center points. Response: '{0}'", response));
            }
        }

        #endregion reflection center points

        #region reflection center points map (commands)

        /// <summary>
        /// Full covers versions from 2.7.1 up to but not including 2.8.0, and 2.9.0 and above. For
        /// example, 2.7.5 and 2.9.0 are Full, while 2.8.3 and 2.7.0 are None. Version treats a
        /// missing build part as -1, so a two-part 2.9 compares below 2.9.0 and lands in None.
        /// </summary>
        public static FeatureSupport LookupCenterPointsMapFeatureSupportFromDSPVersion(Version dspVersion)
        {
            var v271 = new Version("2.7.1");
            var v280 = new Version("2.8.0");
            var v290 = new Version("2.9.0");

            if ((dspVersion >= v271 && dspVersion < v280) ||
                 dspVersion >= v290)
            {
                return FeatureSupport.Full;
            }

            return FeatureSupport.None;
        }

        public static string GetCenterPointsMapCommand
        {
            get { return "?CPNMAP"; }
        }

        public const bool IsGetCenterPointsMapCommandResponseOnNewLine = true;

        /// <summary>
        /// The reply tag is "CPN MAP=" with a space, unlike the "?CPNMAP" query. Every
        /// comma-separated entry must parse as an integer, and the whole array must pass
        /// IsCenterPointMapValid, otherwise the method throws InvalidDataException.
        /// </summary>
        public static int[] ParseGetCenterPointsMapCommandResponse(string response)
        {
            if (response == null || response.Contains("CPN MAP=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid center points map response '{0}'", response));
            }

            var responseValue = response.Replace("CPN MAP=", String.Empty);
            var responseParts = responseValue.Split(',');

            int[] zoneMap = null;

            try
            {
                zoneMap = responseParts.Select(s => Int32.Parse(s, CultureInfo.InvariantCulture)).ToArray();
            }
            catch (Exception e)
            {
                throw new InvalidDataException(String.Format("Invalid center points map response '{0}'", response), e);
            }

            if (IsCenterPointMapValid(zoneMap) == false)
            {
                throw new InvalidDataException(String.Format("Invalid center points map response '{0}'", response));
            }

            return zoneMap;
        }

        /// <summary>
        /// This sets a single entry: the reflection number and the zone number as space-separated
        /// integers, so (2, 5) gives "CPNMAP 2 5". Changing several entries takes several commands.
        /// </summary>
        public static string CenterPointMapAssignZoneToReflectionCommand(int reflectionNumber, int zoneNumber)
        {
            return String.Format(CultureInfo.InvariantCulture, "CPNMAP {0} {1}", reflectionNumber, zoneNumber);
        }

        public const bool IsCenterPointMapAssignZoneToReflectionCommandResponseOnNewLine = false;

        public static void ValidateCenterPointMapAssignZoneToReflectionCommandResponse(string response)
        {
            if (response != null && response != String.Empty)
            {
                throw new ArgumentException(String.Format("Error setting the center points map. Response: '{0}'", response));
            }
        }

        /// <summary>
        /// A map is valid only when it is a permutation of 0..n-1 with at least three entries, and
        /// its first and last entries fixed at 0 and n-1. For example, [0,2,1,3] passes. [0,1,1,3]
        /// fails because 1 appears twice and 2 never appears. [1,0,2] fails because its first entry
        /// is not 0.
        /// </summary>
        public static bool IsCenterPointMapValid(int[] centerPointMap)
        {
            if (centerPointMap == null || centerPointMap.Length < 3)
                return false;

            if (centerPointMap[0] != 0 || (centerPointMap[centerPointMap.Length - 1] != centerPointMap.Length - 1))
                return false;

            var detector = new int[centerPointMap.Length];

            for (var i = 0; i < centerPointMap.Length; i++)
            {
                // The range check comes before the counter is incremented, so detector is never
                // indexed outside its bounds.
                if (centerPointMap[i] < 0 || centerPointMap[i] > centerPointMap.Length - 1)
                    return false;

                detector[centerPointMap[i]]++;
            }

            // Each slot must be counted exactly once: a duplicate pushes one count to 2 and leaves
            // another at 0.
            for (var i = 0; i < detector.Length; i++)
            {
                if (detector[i] != 1)
                    return false;
            }

            return true;
        }

        #endregion reflection center points map

        #region apu status (commands)

        public static string GetApuStatusCommand
        {
            get { return "?APUSTATUS"; }
        }

        public const bool IsGetApuStatusResponseOnNewLine = true;

        /// <summary>
        /// Only the first comma field is interpreted. The codes 0 to 4 map to Restart, Achieve,
        /// Steep, Lower and Raise, so "APUSTATUS=2,a,b" gives Steep.
        /// </summary>
        public static ApuStatus ParseGetApuStatusCommandResponse(string response)
        {
            if (response == null || response.Contains("APUSTATUS=") == false)
            {
                throw new InvalidDataException(String.Format("Invalid APU status '{0}'", response));
            }

            var responseValue = response.Replace("APUSTATUS=", String.Empty);
            var responseParts = responseValue.Split(',');

            // Three fields are required even though only the first one is read.
            if (responseParts.Length < 3)
            {
                throw new InvalidDataException(String.Format("Invalid number of status fields in response '{0}'", response));
            }

            var status = BiasStatuses.Unknown;

            switch (responseParts[0])
            {
                case "0":
                    status = BiasStatuses.Restart;
                    break;

                case "1":
                    status = BiasStatuses.Achieve;
                    break;

                case "2":
                    status = BiasStatuses.Steep;
                    break;

                case "3":
                    status = BiasStatuses.Lower;
                    break;

                case "4":
                    status = BiasStatuses.Raise;
                    break;

                // An unrecognised code leaves the status as Unknown and does not throw.
                default:
                    break;
            }

            return new ApuStatus(status);
        }

        #endregion apu status

        #region acquired reflection graph (commands)

        public static string RunConfigurationCommand
        {
            get { return "CONFIG"; }
        }

        public static string RunScanCommand
        {
            get { return "SCAN"; }
        }

        public static readonly Distance DistanceBetweenReflectionGraphValues = new Distance(0.5);

        // Synchronization (or error) occurs when we see two of these 0xFF00 values
        // because we never expect the peak data to reach this value on its own.
        public const short ReflectionGraphSyncValue = unchecked((short)(0xFF00));

        // We know a scan is complete when we receive two -1 values
        public const short ReflectionGraphTerminatingValue = -1;

        #endregion acquired reflection graph

        #region time domain data (commands)

        public const int NumTimeDomainDataValues = 128;

        /// <summary>
        /// This is the same 0xFF00 bit pattern as ReflectionGraphSyncValue, held as a ushort so
        /// that no unchecked cast is needed.
        /// </summary>
        public const ushort TimeDomainDataSyncValue = 0xFF00;

        public static string StreamTimeDomainDataCommand(int zone)
        {
            // The zone is written as an invariant-culture integer, so zone 3 gives "RAWCOL 3".
            return String.Format(CultureInfo.InvariantCulture, "RAWCOL {0}", zone);
        }

        #endregion time domain data

        #region distribution box (commands)

        /// <summary>
        /// Every model lookup below is an exact, case-sensitive string match. Any other text,
        /// including null, falls through to the default.
        /// </summary>
        public static ProtectionTypes LookupProtectionTypeFromModel(string model)
        {
            switch (model)
            {
                case "FD525":  return ProtectionTypes.Perimeter;
                case "FD525R": return ProtectionTypes.Perimeter;
                case "FD508":  return ProtectionTypes.Perimeter;
                case "FD504":  return ProtectionTypes.Perimeter;
                case "SL508":  return ProtectionTypes.PDS;
                case "HC508":  return ProtectionTypes.PDS;
                case "SL504":  return ProtectionTypes.PDS;
                case "SL508SM":  return ProtectionTypes.PDS;
                case "HC508SM":  return ProtectionTypes.PDS;

                default: return ProtectionTypes.Unknown;
            }
        }

        /// <summary>
        /// This uses the same model strings as the protection lookup. Two models map to SingleMode
        /// and the other known models map to MultiMode.
        /// </summary>
        public static SensingFiberTypes LookupSensingFiberTypeFromModel(string model)
        {
            switch (model)
            {
                case "FD525": return SensingFiberTypes.MultiMode;
                case "FD525R": return SensingFiberTypes.MultiMode;
                case "FD508": return SensingFiberTypes.MultiMode;
                case "SL508": return SensingFiberTypes.MultiMode;
                case "HC508": return SensingFiberTypes.MultiMode;
                case "SL508SM": return SensingFiberTypes.SingleMode;
                case "HC508SM": return SensingFiberTypes.SingleMode;
                case "FD504": return SensingFiberTypes.MultiMode;
                case "SL504": return SensingFiberTypes.MultiMode;

                default: return SensingFiberTypes.Unknown;
            }
        }

        /// <summary>
        /// Several model strings share one box type, so the result alone cannot tell those models
        /// apart.
        /// </summary>
        public static DistributionBoxTypes LookupDistributionBoxTypeFromModel(string model)
        {
            switch (model)
            {
                case "FD525": return DistributionBoxTypes.DB32;
                case "FD525R": return DistributionBoxTypes.DB32;
                case "FD508": return DistributionBoxTypes.FD508;
                case "SL508": return DistributionBoxTypes.FD508;
                case "HC508": return DistributionBoxTypes.FD508;
                case "SL508SM": return DistributionBoxTypes.FD508;
                case "HC508SM": return DistributionBoxTypes.FD508;
                case "FD504": return DistributionBoxTypes.FD504;
                case "SL504": return DistributionBoxTypes.FD504;

                default: return DistributionBoxTypes.Unknown;
            }
        }

        /// <summary>
        /// Unknown models give the literal text "Unknown", not null.
        /// </summary>
        public static string LookupVenderFromModel(string model)
        {
            switch (model)
            {
                case "FD525": return "Fiber EvnoLix";
                case "FD525R": return "Fiber EvnoLix";
                case "FD508": return "Fiber EvnoLix";
                case "SL508": return "Fiber EvnoLix";
                case "HC508": return "Lanbeno";
                case "SL508SM": return "Fiber EvnoLix";
                case "HC508SM": return "Lanbeno";
                case "FD504": return "Fiber EvnoLix";
                case "SL504": return "Fiber EvnoLix";

                default: return "Unknown";
            }
        }

        /// <summary>
        /// -1 marks an unrecognised model, so callers must check for a negative value before using
        /// the result as a zone count.
        /// </summary>
        public static int LookupMaxZonesFromModel(string model)
        {
            switch (model)
            {
                case "FD525":  return 25;
                case "FD525R": return 25;
                case "FD508":  return 8;
                case "SL508":  return 8;
                case "HC508":  return 8;
                case "SL508SM":  return 8;
                case "HC508SM":  return 8;
                case "FD504":  return 4;
                case "SL504":  return 4;

                default: return -1;
            }
        }

        #endregion distribution box

        #region utilities (commands)

        public static string StopStreammingCommand
        {
            get { return "?"; }
        }

        #endregion utilities

        #region TecEnable (commands)

        public static string GetTECEnableCommand
        {
            get { return "?TECENABLE"; }
        }

        public const bool IsGetTECEnableCommandResponseOnNewLine = true;

        /// <summary>
        /// After the label is removed and the rest trimmed, only "Y" or "N" is accepted. Any other
        /// answer throws InvalidDataException.
        /// </summary>
        public static bool ParseGetTECEnableCommandResponse(string response)
        {
            if (response == null || response.Contains("TEC Control Enabled?") == false)
            {
                throw new InvalidDataException(String.Format("Invalid TEC Control Enabled response '{0}'", response));
            }

            var responseValue = response.Replace("TEC Control Enabled?", String.Empty).Trim();

            switch (responseValue)
            {
                case "Y":
                    {
                        return true;
                    }

                case "N":
                    {
                        return false;
                    }

                default:
                    {
                        throw new InvalidDataException(String.Format("Expected Y or N value from TEC Control Enabled but got {0}", responseValue));
                    }
            }
        }

        /// <summary>
        /// The set command writes 1 or 0, while the get reply answers Y or N, so the two forms of
        /// the value differ.
        /// </summary>
        public static string SetTECEnableCommand(bool enabled)
        {
            var enableValue = (enabled ? "1" : "0");
            var resultCommand = "TECENABLE=" + enableValue;
            return resultCommand;
        }

        public const bool IsSetTECEnableCommandResponseOnNewLine = true;

        public static void ValidateSetTECEnableCommandResponse(string response)
        {
            if ((response != null) && (response != String.Empty))
            {
                throw new ArgumentException(String.Format("Error setting TEC enable. Response: '{0}'", response));
            }
        }

        #endregion TecEnable

        #region AutoLaserPower (commands)

        public static string GetAutoLaserPowerCommand
        {
            get { return "?AUTOLASERPWR"; }
        }

        public const bool IsGetAutoLaserPowerCommandResponseOnNewLine = true;

        /// <summary>
        /// This is read the same way as the TEC reply: the label is stripped, the rest trimmed,
        /// then Y is true and N is false, and anything else throws.
        /// </summary>
        public static bool ParseGetAutoLaserPowerCommandResponse(string response)
        {
            if (response == null || response.Contains("Automatic Laser Power Control?") == false)
            {
                throw new InvalidDataException(String.Format("Invalid Auto Laser Power response '{0}'", response));
            }

            var responseValue = response.Replace("Automatic Laser Power Control?", String.Empty).Trim();

            switch (responseValue)
            {
                case "Y":
                    {
                        return true;
                    }

                case "N":
                    {
                        return false;
                    }

                default:
                    {
                        throw new InvalidDataException(String.Format("Expected Y or N value from Auto Laser Power but got {0}", responseValue));
                    }
            }
        }

        /// <summary>
        /// Like the TEC setter, this sends 1 or 0 rather than Y or N.
        /// </summary>
        public static string SetAutoLaserPowerCommand(bool enabled)
        {
            var enableValue = (enabled ? "1" : "0");
            var resultCommand = "AUTOLASERPWR=" + enableValue;
            return resultCommand;
        }

        public const bool IsSetAutoLaserPowerCommandResponseOnNewLine = true;

        public static void ValidateSetAutoLaserPowerCommandResponse(string response)
        {
            if ((response != null) && (response != String.Empty))
            {
                throw new ArgumentException(String.Format("Error setting Auto Laser Power. Response: '{0}'", response));
            }
        }

        #endregion AutoLaserPower

        #region DACValue (commands)

        /// <summary>
        /// The channel's integer value is sent, so LaserVoltage gives "?DAC 2".
        /// </summary>
        public static string GetDACValueCommand(DACChannel channel)
        {
            return string.Format("?DAC {0}", (int)channel);
        }

        public const bool IsGetDACValueCommandResponseOnNewLine = false;

        /// <summary>
        /// The expected prefix is matched as plain text by Contains and Replace, square brackets
        /// included. For example, "DAC Channel [2] = 1234" yields 1234. If the text left over is
        /// not an integer, Int32.Parse throws FormatException rather than InvalidDataException.
        /// </summary>
        public static int ParseGetDACValueCommandResponse(DACChannel channel, string response)
        {
            var matchRegex = string.Format("DAC Channel [{0}] =", (int)channel);

            if (response == null || response.Contains(matchRegex) == false)
            {
                throw new InvalidDataException(String.Format("Invalid Get DAC Value response '{0}'", response));
            }

            var responseValue = response.Replace(matchRegex, String.Empty).Trim();
            return Int32.Parse(responseValue);
        }

        /// <summary>
        /// The channel number and the value are separated by a space, so DCOffset with 500 gives
        /// "DAC 3 500".
        /// </summary>
        public static string SetDACValueCommand(DACChannel channel, int value)
        {
            return string.Format("DAC {0} {1}", (int)channel, value);
        }

        public const bool IsSetDACValueCommandResponseOnNewLine = false;

        public static void ValidateSetDACValueCommandResponse(string response)
        {
            if ((response != null) && (response != String.Empty))
            {
                throw new ArgumentException(String.Format("Error setting DAC value. Response: '{0}'", response));
            }
        }

        #endregion DACValue

        #region Laser Power (commands)

        public static string GetLaserPowerCommand
        {
            get { return "?LASERPWR"; }
        }

        /// <summary>
        /// The current is written as a plain integer after the tag, so 120 gives "LASERPWR=120".
        /// </summary>
        public static string SetLaserPowerCommand(int laserPower_mA)
        {
            return string.Format("LASERPWR={0}", laserPower_mA);
        }

        public const bool IsSetLaserPowerCommandResponseOnNewLine = false;

        #endregion Laser Power
    }
}
