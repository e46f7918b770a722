using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Reflection;
using CALBETOR.Utilities.Extensions;
using CALBETOR.Utilities.IO.Logging;
using CALBETOR.Utilities.IO.Serial;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    ///   The object representing the SPIDeR object.
    /// </summary>
    public class SPIDeR : ISPIDeR
    {
        #region Constructor/Destructor

        /// <summary>
        ///   Creates an instance of <see cref="SPIDeR"/>.
        /// </summary>
        public SPIDeR()
            :this(GenericLogDaemon.Default.GetLogger())
        {
        }

        /// <summary>
        ///   Creates an instance of <see cref="SPIDeR"/>, logging to the passed
        ///   <see cref="ILogger"/>.
        /// </summary>
        /// <param name="logger">The logger instance to use for the SPIDeR object.</param>
        public SPIDeR(ILogger logger)
        {
            if (logger == null)
                throw new ArgumentNullException("logger");

            m_Logger = logger;
            // The logger's module name is set to this type's name, so log entries from this class
            // are labelled with it.
            m_Logger.Module = GetType().ToString();
            m_IsStreaming = false;
        }

        #endregion

        private readonly ILogger m_Logger;
        private SerialPort m_SerialPort;
        private bool m_IsStreaming;

        /// <summary>
        ///   Gets a value indicating whether this instance is connected.
        /// </summary>
        /// <value>
        /// <c>true</c> if this instance is connected; otherwise, <c>false</c>.
        /// </value>
        public bool IsConnected
        {
            get { return m_SerialPort != null && m_SerialPort.IsOpen; }
        }

        /// <summary>
        ///   Occurs when partial reflection data has arrived.  This event may
        ///   not fire if the computer is too slow with respect to the data
        ///   coming in from the APU.
        /// </summary>
        public event EventHandler<AcquiredReflectionGraphEventArgs> AcquiringReflectionGraphEvent;

        /// <summary>
        ///   Occurs when all of the reflection data has arrived.  This event will
        ///   always be fired with the <seealso cref="AcquiredReflectionGraphEventArgs.PercentComplete"/>
        ///   property set to 1.
        /// </summary>
        public event EventHandler<AcquiredReflectionGraphEventArgs> AcquiredReflectionGraphEvent;

        /// <summary>
        ///   Occurs when time domain data for a frame has arrived.
        /// </summary>
        /// <remarks>The event will fire continuously as data is passed to the SPIDeR object until <seealso cref="StopStreaming"/> is called.</remarks>
        public event EventHandler<AcquiredTimeDomainFrameEventArgs> AcquiredTimeDomainFrameEvent;

        /// <summary>
        ///   Connects to the SPIDeR on the specified port.
        /// </summary>
        /// <param name="portName">
        ///   Name of the port.
        /// </param>
        public void Connect(string portName)
        {
            // Reconnecting closes any earlier port first, so one instance never holds two open
            // ports.
            if (m_SerialPort != null)
                Disconnect();

            // The port is prepared before it is opened.
            SerialPortFixer.Execute(portName);
            m_SerialPort = new SerialPort(portName);

            m_SerialPort.BaudRate = 115200;
            m_SerialPort.Parity = Parity.None;
            m_SerialPort.StopBits = StopBits.One;
            m_SerialPort.DataBits = 8;
            m_SerialPort.Handshake = Handshake.None;

            const double timeoutSeconds = 0.5;
            // A read or write that waits longer than 500 ms throws a TimeoutException. Streaming
            // and graph reads are covered by this timeout as well.
            var timeout = (int)TimeSpan.FromSeconds(timeoutSeconds).TotalMilliseconds;

            m_SerialPort.WriteTimeout = timeout;
            m_SerialPort.ReadTimeout = timeout;

            // DTR and RTS are held low and no handshake is used, so the link relies on the fixed
            // 115200 8N1 settings alone.
            m_SerialPort.DtrEnable = false;
            m_SerialPort.RtsEnable = false;
            // The device's newline sequence is used by every WriteLine and ReadLine, so command
            // framing depends on it.
            m_SerialPort.NewLine = SPIDeRCommands.NewLineSequence;

            m_SerialPort.Open();
        }

        /// <summary>
        ///   Disconnects the object from the SPIDeR.
        /// </summary>
        public void Disconnect()
        {
            if (m_SerialPort != null)
            {
                m_SerialPort.Close();
                // The field is set to null so IsConnected reports false and the object can be
                // connected again.
                m_SerialPort = null;
            }
        }

        #region Serial Port Methods

        /// <summary>
        ///   Gets general SPIDeR Info (a summary of the cable's status)
        /// </summary>
        /// <returns>A <see cref="SPIDeRInfo"/> instance.</returns>
        public SPIDeRInfo GetInfo()
        {
            // This throws if not connected. The port field is read directly here, before any
            // command checks the connection.
            var portName = m_SerialPort.PortName;
            // Each lookup below sends its own model query, so the model is read from the unit
            // several times.
            var model = GetModel();
            var serialNumber = GetSerialNumber();
            var maxZones = GetMaxZones();
            var dspVersion = GetDSPVersion();
            var protectionType = GetProtectionType();
            var distributionBoxType = GetDistributionBoxType();
            var sensingFiberType = GetSensingFiberType();
            var vendor = GetVender();
            var centerPointMap = GetCenterPointsMapFeatureSupport();

            return new SPIDeRInfo(portName, model, serialNumber, maxZones, dspVersion, protectionType, distributionBoxType,
                    sensingFiberType, vendor, centerPointMap);
        }

        /// <summary>
        /// Gets the APU status (version, last action).
        /// </summary>
        /// <returns>An instance containing he Dsp Version, last action</returns>
        /// <exception cref="InvalidDataException">The Dsp Version that is read is invalid. The major and minor versions must be valid integers.</exception>
        public ApuStatus GetApuStatus()
        {
            var response = RunTextCommand(SPIDeRCommands.GetApuStatusCommand, true);
            return SPIDeRCommands.ParseGetApuStatusCommandResponse(response);
        }

        /// <summary>
        ///   Gets the Digital Signal Processor version.
        /// </summary>
        /// <returns>An instance of <see cref="Version"/>.</returns>
        /// <exception cref="InvalidDataException">The Dsp Version that is read is invalid. The major and minor versions must be valid integers.</exception>
        public Version GetDSPVersion()
        {
            var response = RunTextCommand(SPIDeRCommands.GetDSPVersionCommand, false);
            return SPIDeRCommands.ParseGetDSPVersionCommandResponse(response);
        }

        /// <summary>
        ///   Gets the model of the SPIDeR
        /// </summary>
        public string GetModel()
        {
            var response = RunTextCommand(SPIDeRCommands.GetModelCommand, true);
            return SPIDeRCommands.ParseGetModelCommandResponse(response);
        }

        /// <summary>
        /// Gets the type of the protection.
        /// </summary>
        /// <returns>The protection type derived from the model.</returns>
        public ProtectionTypes GetProtectionType()
        {
            var model = GetModel();
            return SPIDeRCommands.LookupProtectionTypeFromModel(model);
        }

        /// <summary>
        /// Gets the type of the sensing fiber.
        /// </summary>
        /// <returns>The sensing fiber type derived from the model.</returns>
        public SensingFiberTypes GetSensingFiberType()
        {
            var model = GetModel();
            return SPIDeRCommands.LookupSensingFiberTypeFromModel(model);
        }

        /// <summary>
        /// Gets the type of the distribution box.
        /// </summary>
        /// <returns>The distribution box type derived from the model.</returns>
        public DistributionBoxTypes GetDistributionBoxType()
        {
            var model = GetModel();
            return SPIDeRCommands.LookupDistributionBoxTypeFromModel(model);
        }

        /// <summary>
        /// Gets the vender.
        /// </summary>
        /// <returns>The vender derived from the model.</returns>
        public string GetVender()
        {
            var model = GetModel();
            return SPIDeRCommands.LookupVenderFromModel(model);
        }

        /// <summary>
        /// Gets the maximum number of zones that the cable can support.
        /// </summary>
        /// <returns>The maximum number of zones derived from the model.</returns>
        public int GetMaxZones()
        {
            var model = GetModel();
            return SPIDeRCommands.LookupMaxZonesFromModel(model);
        }

        /// <summary>
        ///   Gets the serial number of the SPIDeR
        /// </summary>
        public string GetSerialNumber()
        {
            var response = RunTextCommand(SPIDeRCommands.GetSerialNumberCommand, true);
            return SPIDeRCommands.ParseGetSerialNumberCommandResponse(response);
        }

        /// <summary>
        ///   Gets the cable length that the SPIDeR is set to read.
        /// </summary>
        public Distance GetCableLength()
        {
            var response = RunTextCommand(SPIDeRCommands.GetCableLengthCommand, true);
            return SPIDeRCommands.ParseGetCableLengthCommandResponse(response);
        }

        /// <summary>
        ///   Sets the cable length for the SPIDeR to read.
        /// </summary>
        /// <param name="cableLength">The cable length.</param>
        public void SetCableLength(Distance cableLength)
        {
            var response = RunTextCommand(SPIDeRCommands.SetCableLengthCommand(cableLength), false);
            SPIDeRCommands.ValidateSetCableLengthCommandResponse(response);
        }

        /// <summary>
        ///   Gets the lead length on the SPIDeR
        /// </summary>
        public Distance GetLeadLength()
        {
            var response = RunTextCommand(SPIDeRCommands.GetLeadLengthCommand, true);
            return SPIDeRCommands.ParseGetLeadLengthCommandResponse(response);
        }

        /// <summary>
        ///   Sets the lead length for the SPIDeR
        /// </summary>
        /// <param name="leadLength">The length of lead</param>
        public void SetLeadLength(Distance leadLength)
        {
            var response = RunTextCommand(SPIDeRCommands.SetLeadLengthCommand(leadLength), false);
            SPIDeRCommands.ValidateSetLeadLengthCommandResponse(response);
        }

        /// <summary>
        ///   Gets the reflection center points from the SPIDeR.
        /// </summary>
        public ReflectionCenterPoints GetReflectionCenterPoints()
        {
            var response = RunTextCommand(SPIDeRCommands.GetCenterPointsCommand, true);

            return SPIDeRCommands.ParseGetCenterPointsCommandResponse(response);
        }

        /// <summary>
        ///   Sets the center point threshold values.  This command will fail
        ///   if cable reflection center points have been enabled (see <seealso cref="GetCenterPointsMap"/>).
        /// </summary>
        /// <param name="centerPoints">An instance of <see cref="ReflectionCenterPoints"/>.</param>
        public void SetReflectionCenterPoints(ReflectionCenterPoints centerPoints)
        {
            var response = RunTextCommand(SPIDeRCommands.SetCenterPointsCommand(centerPoints), false);
            SPIDeRCommands.ValidateSetCenterPointsCommandResponse(response);
        }

        /// <summary>
        /// Returns if the cable can support center points mapping, based on
        /// the DSP Version.
        /// </summary>
        /// <returns>The feature support derived from the DSP Version.</returns>
        public FeatureSupport GetCenterPointsMapFeatureSupport()
        {
            var dspVersion = GetDSPVersion();
            return SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(dspVersion);
        }

        /// <summary>
        ///   Gets the center points assigned to each reflection.
        /// </summary>
        /// <returns>
        ///   An array of integers, one per reflection, as reported by the APU.
        /// </returns>
        public int[] GetCenterPointsMap()
        {
            var response = RunTextCommand(SPIDeRCommands.GetCenterPointsMapCommand, true);
            return SPIDeRCommands.ParseGetCenterPointsMapCommandResponse(response);
        }

        /// <summary>
        ///   Assigns a zone to each reflection and verifies that the APU accepted the map.
        /// </summary>
        /// <param name="centerPointMap">The zone assigned to each reflection.</param>
        public void SetCenterPointsMap(int[] centerPointMap)
        {
            // The map is validated before anything is sent, so an invalid map never leaves the
            // unit partly updated.
            if (!SPIDeRCommands.IsCenterPointMapValid(centerPointMap))
                throw new ArgumentException("Invalid Center Points");

            for (var i = 0; i < centerPointMap.Length; i++)
            {
                // Each reflection is assigned its zone with a separate command. A failure part way
                // through leaves the earlier assignments in place.
                var response = RunTextCommand(SPIDeRCommands.CenterPointMapAssignZoneToReflectionCommand(i, centerPointMap[i]), false);
                SPIDeRCommands.ValidateSetCenterPointsCommandResponse(response);
            }

            // The map is read back and compared entry by entry, because each command's reply alone
            // does not prove the whole map was stored.
            var readCenterPoints = GetCenterPointsMap();

            if (readCenterPoints.Length != centerPointMap.Length)
                throw new ArgumentException("APU rejected the center point map");

            for (var i = 0; i < centerPointMap.Length; i++)
            {
                if (readCenterPoints[i] != centerPointMap[i])
                    throw new ArgumentException("APU rejected the center point map");
            }
        }

        /// <summary>
        ///   Will cause the SPIDeR object to enter commissioning mode.  This
        ///   method (and the similar <see cref="RunScan"/>) command are the only
        ///   methods that raise the <seealso cref="AcquiringReflectionGraphEvent"/>
        ///   events.
        /// </summary>
        /// <remarks>This method should only be called when the cable is in commissioning mode.</remarks>
        /// <returns>A list of <seealso cref="Reflection"/> objects</returns>
        public List<Reflection> RunConfiguration()
        {
            return RunAcquireReflectionGraphCommand(SPIDeRCommands.RunConfigurationCommand);
        }

        /// <summary>
        ///   Will cause the SPIDeR object to enter scan mode and obtain a cable scan.  This
        ///   method (and the similar <see cref="RunConfiguration"/>) command are the only
        ///   methods that raise the <seealso cref="AcquiringReflectionGraphEvent"/>
        ///   events.
        /// </summary>
        /// <remarks>
        ///   This method should only be called when the cable is in "scan" mode.
        /// </remarks>
        /// <returns>A list of <seealso cref="Reflection"/> objects</returns>
        public List<Reflection> RunScan()
        {
            return RunAcquireReflectionGraphCommand(SPIDeRCommands.RunScanCommand);
        }

        /// <summary>
        ///   Streams the time domain data for the given zone, firing the <seealso cref="AcquiredTimeDomainFrameEvent"/>.
        /// </summary>
        /// <remarks>This method will run continuously and fire the event until <see cref="StopStreaming"/>.</remarks>
        public void StreamTimeDomainData(int zone)
        {
            CheckIsConnected();

            var command = SPIDeRCommands.StreamTimeDomainDataCommand(zone);

            try
            {
                m_IsStreaming = true;

                // Stale bytes are discarded so the first frame starts right after the command.
                m_SerialPort.DiscardInBuffer();
                m_Logger.Trace("Sending command '{0}' to SPIDeR at {1}", command, m_SerialPort.PortName);
                m_SerialPort.WriteLine(command);

                // The loop exits only when another caller clears the flag through StopStreaming,
                // or when a read fails. The method blocks the calling thread until then.
                while (m_IsStreaming)
                {
                    //X Values
                    var rawData = (from i in Enumerable.Range(1, 128) let value = m_SerialPort.ReadUInt16(true) select value).ToList();

                    var acquisitionInProgress = m_SerialPort.ReadUInt16(true);

                    var time = m_SerialPort.ReadUInt16(true);
                    // The sync word must be 0xFF00. If it is not, the frame boundary is lost. The
                    // unit is told to stop streaming, and that write's own failure is swallowed so
                    // the data error below is the one reported.
                    if (time != 0xFF00)
                    {
                        try
                        {
                            m_SerialPort.WriteLine(SPIDeRCommands.StopStreammingCommand);
                        }
                        catch {}
                        
                        throw new InvalidDataException("No Sync Values found in RAW time values.");
                    }

                    // Raw samples are centred on 32767 and scaled to about -1 to 1. For example, 0
                    // gives about -1.0, 32767 gives 0.0 and 65535 gives about 1.0.
                    var values = (from value in rawData select (value - 32767.0)/32767.0).ToList();

                    AcquiredTimeDomainFrameEvent.SafeInvoke(this, new AcquiredTimeDomainFrameEventArgs(values, rawData, acquisitionInProgress));
                }
            }
            finally
            {
                // The flag is cleared on every exit, including timeouts and sync errors, so a
                // later stream starts cleanly.
                m_IsStreaming = false;
            }
        }

        /// <summary>
        /// Stop Streaming
        /// </summary>
        public void StopStreaming()
        {
            CheckIsConnected();
            m_IsStreaming = false;
            // Clearing the flag first lets the streaming loop end after its current frame. The
            // command then stops the unit sending more frames.
            m_SerialPort.WriteLine(SPIDeRCommands.StopStreammingCommand);
        }

        /// <summary>
        /// Gets Laser Information
        /// </summary>
        public LaserStats GetLaserStats()
        {
            var powerInfo = GetLaserPowerInfo();

            return new LaserStats
            {
                LaserCurrent_mA = powerInfo["Laser Current[mA]"],
                LaserTemp_C = powerInfo["Laser Temp[degC]"],
                BoardTemp_C = powerInfo["Board Temp[degC]"]

            };
        }

        /// <summary>
        /// Gets one of the DAC values.
        /// </summary>
        /// <param name="channel">The DAC channel to read.</param>
        public int GetDACValue(DACChannel channel)
        {
            var response = RunTextCommand(SPIDeRCommands.GetDACValueCommand(channel), false);
            return SPIDeRCommands.ParseGetDACValueCommandResponse(channel, response);
        }

        /// <summary>
        /// Sets one of the DAC values.
        /// </summary>
        /// <param name="channel">The DAC channel to set.</param>
        /// <param name="value">The value to set.</param>
        public void SetDACValue(DACChannel channel, int value)
        {
            var response = RunTextCommand(SPIDeRCommands.SetDACValueCommand(channel, value), false);
            SPIDeRCommands.ValidateSetDACValueCommandResponse(response);
        }

        /// <summary>
        /// Gets whether the TEC is enabled.
        /// </summary>
        public bool GetTECEnable()
        {
            var response = RunTextCommand(SPIDeRCommands.GetTECEnableCommand, true);
            return SPIDeRCommands.ParseGetTECEnableCommandResponse(response);
        }

        /// <summary>
        /// Enables or disables the TEC.
        /// </summary>
        /// <param name="enabled">Whether the TEC is enabled.</param>
        public void SetTECEnable(bool enabled)
        {
            var response = RunTextCommand(SPIDeRCommands.SetTECEnableCommand(enabled), true);
            SPIDeRCommands.ValidateSetTECEnableCommandResponse(response);
        }

        /// <summary>
        /// Gets whether automatic laser power is enabled.
        /// </summary>
        /// <returns><c>true</c> if automatic laser power is enabled.</returns>
        public bool GetAutoLaserPower()
        {
            var response = RunTextCommand(SPIDeRCommands.GetAutoLaserPowerCommand, true);
            return SPIDeRCommands.ParseGetAutoLaserPowerCommandResponse(response);
        }

        /// <summary>
        /// Enables or disables automatic laser power.
        /// </summary>
        /// <param name="enabled">Whether automatic laser power is enabled.</param>
        public void SetAutoLaserPower(bool enabled)
        {
            var response = RunTextCommand(SPIDeRCommands.SetAutoLaserPowerCommand(
                    enabled) , true);
            SPIDeRCommands.ValidateSetAutoLaserPowerCommandResponse(response);
        }

        /// <summary>
        /// Gets the laser set point in mA, if the device reports one.
        /// </summary>
        /// <returns>The laser set point, or <c>null</c> if not reported.</returns>
        public double? GetLaserSetPoint_mA()
        {
            var info = GetLaserPowerInfo();
            if (info.ContainsKey("Laser SetPoint[mA]"))
                return info["Laser SetPoint[mA]"];

            return null;
        }

        private Dictionary<string, double> GetLaserPowerInfo()
        {
            var values = new Dictionary<string, double>();

            CheckIsConnected();
            m_SerialPort.DiscardInBuffer();

            m_SerialPort.WriteLine(SPIDeRCommands.GetLaserPowerCommand);
            // Everything up to the prompt is taken as the reply, not a single line, because the
            // laser report spans several lines.
            var result = m_SerialPort.ReadTo(SPIDeRCommands.Prompt);

            var separators = new[] { "\r\n", "\t" };
            var tokens = result.Split(separators, StringSplitOptions.RemoveEmptyEntries);

            // The reply is read as alternating name and value tokens split on line breaks and
            // tabs. An odd trailing token is ignored. A repeated name throws from Add, and a value
            // that is not numeric throws from Parse.
            for (var i = 0; i + 1 < tokens.Length; i += 2)
                values.Add(tokens[i], double.Parse(tokens[i + 1], CultureInfo.InvariantCulture));

            return values;
        }

        /// <summary>
        /// Sets the laser set point.
        /// </summary>
        /// <param name="laserPower_mA">The laser set point in mA.</param>
        public void SetLaserSetPoint(int laserPower_mA)
        {
            // The reply line is read and discarded without validation.
            RunTextCommand(SPIDeRCommands.SetLaserPowerCommand(laserPower_mA), false);
        }

        /// <summary>
        ///   Checks if is connected.
        /// </summary>
        private void CheckIsConnected()
        {
            if (!IsConnected)
                throw new InvalidOperationException("The SPIDeR must be connected before calling any methods.");
        }

        /// <summary>
        /// Sends a text command and returns the response line.
        /// </summary>
        /// <param name="command">The command to send.</param>
        /// <param name="isResponseOnNewLine">Whether a line is skipped before the response.</param>
        protected string RunTextCommand(string command, bool isResponseOnNewLine)
        {
            CheckIsConnected();

            // Leftover input is dropped before each command, so a reply from an earlier command is
            // not taken as this one's response.
            m_SerialPort.DiscardInBuffer();

            m_Logger.Trace("Sending command '{0}' to SPIDeR at {1}", command, m_SerialPort.PortName);
            m_SerialPort.WriteLine(command);

            // Some commands echo or emit an extra line before the answer. For those, the first
            // line is read and dropped.
            if (isResponseOnNewLine)
                m_SerialPort.ReadLine();

            var response = m_SerialPort.ReadLine();
            m_Logger.Trace("Received response '{0}' from SPIDeR at {1}", response, m_SerialPort.PortName);

            return response;
        }

        private List<Reflection> RunAcquireReflectionGraphCommand(string command)
        {
            var graphSize = GetCableLength();
            var currentSize = default(Distance);

            // This only presizes the list. If there are more samples than this, the list grows. A
            // zero cable length gives a capacity of zero, and progress then divides by zero.
            var estimatedValueCount = (int)Math.Ceiling(graphSize.TotalMeters / SPIDeRCommands.DistanceBetweenReflectionGraphValues.TotalMeters);

            var reflections = new List<Reflection>(estimatedValueCount);

            m_SerialPort.DiscardInBuffer();
            m_Logger.Trace("Sending command '{0}' to SPIDeR at {1}", command, m_SerialPort.PortName);
            m_SerialPort.WriteLine(command);
            // The first line after the command is read and dropped before the binary payload
            // starts.
            m_SerialPort.ReadLine();

            //Checks the first character
            var responseSequence = m_SerialPort.ReadByte();
            // The payload must begin with byte 62. Anything else means the unit is not sending a
            // graph, so the read stops before binary data is misread.
            if (responseSequence != 62)
                throw new InvalidDataException(string.Format("Invalid reflection response sequence for command '{0}'", command));



            var done = false;
            m_Logger.Trace("Starting to acquire reflection graph from APU.");
            while (!done)
            {
                // Each graph sample is a signed 16-bit word; -1 ends the graph and -256 is a
                // progress marker, so neither is ever added as a reflection. Any other negative
                // value is rejected below.
                var reflectionValue = m_SerialPort.ReadInt16(true);

                //Final Value
                if (reflectionValue == -1)
                    done = true;

                else if (reflectionValue == -256) //HACK: If this happens, then we are in the middle of reading the reflection graph!
                {
                    // Progress is the distance covered so far over the configured cable length.
                    // For example, 400 m read of a 1000 m cable gives 0.4. The ratio is not
                    // clamped, so it can pass 1 if the unit sends more samples than the cable
                    // length implies.
                    var percentComplete = currentSize.TotalMeters/graphSize.TotalMeters;
                    AcquiringReflectionGraphEvent.SafeInvoke(this, new AcquiredReflectionGraphEventArgs(reflections.AsReadOnly(), percentComplete));
                }
                else
                {
                    if (reflectionValue < 0)
                        throw new InvalidDataException(string.Format("Unexpected value '{0}' found in reflection data.",
                                                                     reflectionValue));

                    // Samples are scaled to a fraction of full scale: 32767 gives 1.0 and 16384
                    // gives about 0.5. Negative samples never reach this line, so the value stays
                    // in 0 to 1.
                    var value = reflectionValue/32767.0;
                    // The reflection takes the distance before the step, so the first sample is at
                    // zero and each later one is one spacing further along.
                    var distance = currentSize;

                    reflections.Add(new Reflection(distance, value));
                    // Distance advances only on real samples. Progress markers do not move the
                    // position, so sample spacing stays fixed.
                    currentSize += SPIDeRCommands.DistanceBetweenReflectionGraphValues;
                }
            }

            // The line that follows the -1 terminator is consumed, so the next text command does
            // not read it as its response.
            m_SerialPort.ReadLine();

            // The completion event is always raised with 1.0, whatever the last progress value
            // was.
            AcquiredReflectionGraphEvent.SafeInvoke(this, new AcquiredReflectionGraphEventArgs(reflections.AsReadOnly(), 1.0));

            m_Logger.Trace("Finished acquiring reflection graph from APU.");
            return reflections;
        }

        #endregion

        #region Scan Method

        /// <summary>
        ///   Scans all of the serial ports on the machine for valid <see cref="SPIDeR"/> objects.
        /// </summary>
        /// <returns>A list of <see cref="SPIDeRInfo"/> objects that represent each device on the computer.</returns>
        public static List<SPIDeRInfo> Scan()
        {
            return Scan(SerialPort.GetPortNames());
        }

        /// <summary>
        ///   Scans the given list of ports on the machine for valid <see cref="SPIDeR"/> objects.
        /// </summary>
        /// <param name="ports">The list of ports to check.</param>
        /// <returns>A list of <see cref="SPIDeRInfo"/> objects that represent each device on the computer.</returns>
        public static List<SPIDeRInfo> Scan(IEnumerable<string> ports)
        {
            var deviceInfo = new List<SPIDeRInfo>();

            // Each port gets a fresh instance, so a failure on one port cannot leave state behind
            // for the next.
            foreach (var port in ports)
            {
                var device = new SPIDeR();
                try
                {
                    device.Connect(port);
                    var info = device.GetInfo();
                    deviceInfo.Add(info);
                }
#pragma warning disable 168
                catch (Exception ex)
#pragma warning restore 168
                {
                }
                finally
                {
                    // The port is always closed, even when probing fails, so it is not left open
                    // for other programs.
                    device.Disconnect();
                }
            }

            return deviceInfo;
        }

        #endregion
    }
}
