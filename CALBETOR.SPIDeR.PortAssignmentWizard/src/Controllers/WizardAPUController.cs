using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using CALBETOR.Devices.Serial;
using CALBETOR.SPIDeR.PortAssignmentWizard.Model;
using CALBETOR.Utilities.Extensions;
using CALBETOR.Utilities.Units;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    /// <summary>
    /// This is the primary controller for the logic in the Port Assignment Wizard. If we had a view, it would be
    /// the view model too.
    /// </summary>
    class WizardAPUController : IPortAssignerController, IAPUDiagnosticsController
    {
        public event EventHandler<APUConnectedEventArgs> APUConnectedEvent;
        public event EventHandler APUDisconnectedEvent;
        public event EventHandler<AddingZoneEventArgs> AddingZoneEvent;
        public event EventHandler<AddedZoneEventArgs> AddedZoneEvent;
        public event EventHandler<ProgressReportedEventArgs> ConfiguringPortsEvent;
        public event EventHandler ConfiguredPortsEvent;
        public event EventHandler<ProgressReportedEventArgs> ConfiguringCableEvent;
        public event EventHandler<APUBusyChangedEventArgs> APUBusyChangedEvent;
        public event EventHandler<APUChangedEventArgs> APUChangedEvent;

        /// <summary>
        /// The fraction added to the measured cable length to account for extra cable required to handle the longest zone.
        /// </summary>
        public const double LongestZoneAdjustmentFactor = 1.2;

        /// <summary>
        /// The amount of distance that is tolerated when checking to see if two zones are 1.) the same, or 2.) different
        /// </summary>
        public static readonly Distance ZoneDistanceComparisonEpsilon = Distance.FromMeters(5);

        /// <summary>
        /// The amount to move the end of the center points graph to the left.
        /// </summary>
        public static readonly Distance LeadLengthOffset = Distance.FromMeters(20);

        private ISPIDeR m_APU;
        /// <summary>
        /// This is null until ConnectAPU succeeds and again after DisconnectAPU.
        /// </summary>
        private IDistributionBox m_DistributionBox;
        /// <summary>
        /// This is null whenever no unit is connected.
        /// </summary>
        private SPIDeRInfo m_CachedAPUInfo;

        /// <summary>
        /// Gets the cached information about the APU.
        /// </summary>
        /// <remarks>
        /// <para>
        /// This information should not be accessed if the APU is not connected. If it is connected, obtain a lock
        /// on m_APULock first. The info will be null if the APU is not connected.
        /// </para>
        /// </remarks>
        public SPIDeRInfo APUInfo
        {
            get { return m_CachedAPUInfo; }
        }

        /// <summary>
        /// Gets the distribution box used by the APU.
        /// </summary>
        public IDistributionBox DistributionBox
        {
            get { return m_DistributionBox; }
        }

        /// <summary>
        /// Gets the sequencing dictionary for each zone on the distribution box.
        /// </summary>
        public IEnumerable<ZoneInfo> Zones
        {
            get { return m_DistributionBox.Zones; }
        }

        /// <summary>
        /// Gets the ID that will be assigned to the next ZoneInfo created by <see cref="AddZone"/>
        /// </summary>
        public int NextZoneId { get; private set; }

        /// <summary>
        /// Gets the maximum number of zones that can be assigned to the distribution box.
        /// </summary>
        public int MaxZones
        {
            get { return m_DistributionBox.MaxZones; }
        }

        public bool UseMockAPU
        {
            get
            {
                return APU is MockSPIDeR;
            }
            set
            {
                // Switching type is refused while connected, because it would replace the instance
                // that owns the open port.
                if (IsAPUConnected)
                {
                    throw new InvalidOperationException("Cannot switch APU types when the APU is connected.");
                }

                lock (m_APULock)
                {
                    if (value)
                    {
                        APU = new MockSPIDeR();
                    }
                    else
                    {
                        APU = new CALBETOR.Devices.Serial.SPIDeR();
                    }
                }
            }
        }

        public IEnumerable<PortInfo> Ports
        {
            get { return m_DistributionBox.Ports; }
        }

        public bool IsAPUConnected
        {
            get { return APU != null && APU.IsConnected; }
        }

        /// <summary>
        /// This lock serializes every command to the unit. The unit cannot handle overlapping
        /// commands while acquiring.
        /// </summary>
        private object m_APULock;
        public bool IsAPUBusy
        {
            get
            {
                return m_IsAPUBusy;
            }
            private set
            {
                if (value != m_IsAPUBusy)
                {
                    m_IsAPUBusy = value;
                    // The event fires only on an actual change. Handlers run on the calling thread
                    // while m_APULock is held.
                    APUBusyChangedEvent.SafeInvoke(this, new APUBusyChangedEventArgs(m_IsAPUBusy));
                }
            }
        }
        private bool m_IsAPUBusy;

        public bool AreExternalDelayCoilsRequired
        {
            get
            {
                // External delay coils are required if any zone has a coil longer than zero.
                return Zones.Where(zone => zone.ExternalDelayCoil > Distance.Zero).Count() > 0;
            }
        }

        /// <summary>
        /// Gets whether or not the APU currently requires the user to supply a lead length, so the center points graph
        /// can be analyzed properly.
        /// </summary>
        public bool UserNeedsToProvideLeadLength
        {
            get
            {
                if (APUInfo == null)
                {
                    return false;
                }
                // FD508 and FD504 boxes do not need a user-supplied lead. Any other box type does,
                // once the unit's info is known.
                return APUInfo.DistributionBoxType != DistributionBoxTypes.FD508 && APUInfo.DistributionBoxType != DistributionBoxTypes.FD504;
            }
        }

        /// <summary>
        /// Gets an IPortWrangler version of the distribution box.
        /// </summary>
        public IDistributionBox DistributionBoxPortAssigner
        {
            get
            {
                return m_DistributionBox;
            }
        }

        /// <summary>
        /// Gets the last reflection center points object acquired by <see cref="AddZone"/>.
        /// </summary>
        public ReflectionCenterPoints LastReflectionCenterPoints { get; private set; }

        /// <summary>
        /// Gets the APU.
        /// </summary>
        /// <remarks>
        /// You must acquire a lock on m_APULock before performing any commands on this APU, to guarantee thread safety.
        /// </remarks>
        public ISPIDeR APU
        {
            get { return m_APU; }
            private set
            {
                if (value != m_APU)
                {
                    m_APU = value;
                    // The event is raised only when the instance changes. It reports whether the
                    // new instance is the mock.
                    APUChangedEvent.SafeInvoke(this, new APUChangedEventArgs(m_APU, m_APU is MockSPIDeR));
                }
            }
        }

        public WizardAPUController()
        {
            m_APU = new CALBETOR.Devices.Serial.SPIDeR();
            m_APULock = new object();
            // Zone IDs start at 1 because 0 is the reference entry in the center-points map built
            // by SavePortConfiguration.
            NextZoneId = 1;
        }

        /// <summary>
        /// Connects to the APU by detecting which port has an APU.
        /// </summary>
        /// <returns></returns>
        /// <exception cref="IncorrectAPUCountException"></exception>
        public SPIDeRInfo ConnectAPU()
        {
            // Reconnecting goes through DisconnectAPU, which clears the distribution box and
            // restarts zone IDs at 1.
            if (IsAPUConnected)
            {
                DisconnectAPU();
            }

            lock (m_APULock)
            {
                // The busy flag is set inside the lock, so it is true only while a command
                // actually holds the unit.
                IsAPUBusy = true;

                try
                {
                    if (!UseMockAPU)
                    {
                        List<SPIDeRInfo> infoList = CALBETOR.Devices.Serial.SPIDeR.Scan();
                        // Exactly one unit must be attached. Zero or several units stop the
                        // connection before any port is opened.
                        if (infoList.Count == 0)
                        {
                            throw new NoAPUsFoundException();
                        }
                        else if (infoList.Count > 1)
                        {
                            throw new TooManyAPUsConnectedException();
                        }

                        m_CachedAPUInfo = infoList.First();
                        APU.Connect(m_CachedAPUInfo.Port);
                    }
                    else
                    {
                        // The mock connects without a port name and supplies its own info, while a
                        // real unit is identified by scanning first.
                        APU.Connect(string.Empty);
                        m_CachedAPUInfo = APU.GetInfo();
                    }

                    if (!BusinessRules.IsAPUSupported(m_CachedAPUInfo))
                    {
                        throw new APUFirmwareNotSupportedException(m_CachedAPUInfo.DSPVersion);
                    }

                    if (APUInfo.CenterPointsMapFeatureSupport != FeatureSupport.Full)
                    {
                        throw new ZoneReorderingNotSupportedException();
                    }

                    // Do this last so we don't lose the distribution box if any of the prior steps fail. This
                    // preserves the state of the user's selected port numbers.
                    if (m_DistributionBox == null)
                    {
                        // An existing box is kept, so its type follows the first unit connected
                        // since the last DisconnectAPU.
                        if (APUInfo.DistributionBoxType == DistributionBoxTypes.FD508)
                        {
                            m_DistributionBox = new FD508DistributionBox();
                        }
                        else if (APUInfo.DistributionBoxType == DistributionBoxTypes.FD504)
                        {
                            m_DistributionBox = new FD504DistributionBox();
                        }
                        else if (APUInfo.DistributionBoxType == DistributionBoxTypes.DB32)
                        {
                            m_DistributionBox = new DB32DistributionBox();
                        }
                        else
                        {
                            throw new UnsupportedDistributionBoxException();
                        }
                    }

                    APUConnectedEvent.SafeInvoke(this, new APUConnectedEventArgs(m_CachedAPUInfo));
                }
                catch
                {
                    if (APU.IsConnected)
                    {
                        APU.Disconnect();
                    }
                    m_CachedAPUInfo = null;
                    throw;
                }
                finally
                {
                    IsAPUBusy = false;
                }
            }

            return m_CachedAPUInfo;
        }

        /// <summary>
        /// Disconnects from the APU.
        /// </summary>
        public void DisconnectAPU()
        {
            lock (m_APULock)
            {
                IsAPUBusy = true;
                try
                {
                    APU.Disconnect();
                    APUDisconnectedEvent.SafeInvoke(this, new EventArgs());
                }
                finally
                {
                    m_CachedAPUInfo = null;
                    m_DistributionBox = null;
                    IsAPUBusy = false;
                    // The state is reset in finally, so a failing Disconnect still leaves the
                    // controller looking disconnected.
                    NextZoneId = 1;
                }
            }
        }

        /// <summary>
        /// Obtains the longest zone length from the APU.
        /// </summary>
        /// <returns>The longest zone length. If this method returns 0cm, it's because the APU is calibrated.</returns>
        /// <exception cref="APUDisconnectedException"></exception>
        public Distance GetLongestZoneLength()
        {
            CheckIsAPUConnected();

            lock (m_APULock)
            {
                IsAPUBusy = true;

                try
                {
                    Distance cableLength = APU.GetCableLength();
                    // This is the inverse of the 1.2 padding applied in ConfigureCable. A cable
                    // length of 120 m reads back as 100 m, so feeding the result into
                    // ConfigureCable restores the same cable length.
                    return Distance.FromMeters(cableLength.TotalMeters / LongestZoneAdjustmentFactor);
                }
                finally
                {
                    IsAPUBusy = false;
                }
            }
        }

        /// <summary>
        /// Obtains the lead length from the APU.
        /// </summary>
        /// <returns>The lead length.</returns>
        /// <exception cref="APUDisconnectedException"></exception>
        public Distance GetLeadLength()
        {
            CheckIsAPUConnected();

            lock (m_APULock)
            {
                IsAPUBusy = true;

                try
                {
                    Distance leadLength = APU.GetLeadLength();
                    return leadLength;
                }
                finally
                {
                    IsAPUBusy = false;
                }
            }
        }

        /// <summary>
        /// Configures the APU's cable configuration by running an APU configuration and setting the optimal cable configuration based
        /// on the configuration.
        /// </summary>
        /// <param name="longestZoneLength">The longest zone length. This property is not required by all APU configurations and is ignored when the APU is configured.</param>
        /// <param name="leadLength"> The lead length to assume before configuring the cable. This property is not required by all APU configurations and can be set to <see cref="Distance.Zero"/>.</param>
        /// <exception cref="ArgumentNullException"></exception>
        /// <exception cref="ArgumentOutOfRangeException"></exception>
        /// <exception cref="APUDisconnectedException"></exception>
        /// <exception cref="NoZoneFoundException"></exception>
        public void ConfigureCable(Distance longestZoneLength, Distance leadLength)
        {
            CheckIsAPUConnected();

            lock (m_APULock)
            {
                IsAPUBusy = true;
                EventHandler<AcquiredReflectionGraphEventArgs> proxyEvent = (o, e) =>
                {
                    ConfiguringCableEvent.SafeInvoke(this, new ProgressReportedEventArgs(e.Progress));
                };
                APU.AcquiringReflectionGraphEvent += proxyEvent;

                try
                {
                    if (!UserNeedsToProvideLeadLength)
                    {
                        // A null APUInfo also lands here, so the lead is zeroed whenever the box
                        // type cannot be read.
                        leadLength = Distance.Zero; // This parameter gets ignored for FD508
                    }

                    // The first acquisition runs with the cable length covering the padded zone
                    // length plus the lead, and a lead of zero. This makes the reference point
                    // appear measured from the start of the cable. A longest zone of 100 m with a
                    // 30 m lead gives 100 * 1.2 + 30 = 150 m.
                    Distance adjustedLongestZoneLength = Distance.FromMeters(longestZoneLength.TotalMeters * LongestZoneAdjustmentFactor);
                    APU.SetCableLength(adjustedLongestZoneLength + leadLength);
                    APU.SetLeadLength(Distance.Zero);

                    APU.RunConfiguration();
                    ReflectionCenterPoints centerPoints = APU.GetReflectionCenterPoints();
                    LastReflectionCenterPoints = centerPoints;
                    if (centerPoints == null || centerPoints.Points.Count == 0)
                    {
                        throw new NoZoneFoundException();
                    }

                    // The new lead sits 20 m before the measured reference and is clamped at zero.
                    // A reference at 35 m gives a 15 m lead, and a reference at 12 m gives 0.
                    Distance tempLeadLength = centerPoints.Reference - LeadLengthOffset;
                    if (tempLeadLength < Distance.Zero)
                    {
                        tempLeadLength = Distance.Zero;
                    }

                    // Once the lead is moved into SetLeadLength, the cable length drops the lead.
                    // This second pair of settings replaces the temporary ones from the first run.
                    APU.SetCableLength(adjustedLongestZoneLength);
                    APU.SetLeadLength(tempLeadLength);
                }
                catch (TimeoutException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (System.IO.IOException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (InvalidOperationException ex)
                {
                    throw new APUDisconnectedException(ex); // Sometimes DotNetSerial will throw us a curve ball when the APU gets physically, abruptly disconnected.
                }
                finally
                {
                    // The handler is removed even on failure, so repeated calls never stack
                    // progress handlers on the same APU.
                    APU.AcquiringReflectionGraphEvent -= proxyEvent;
                    IsAPUBusy = false;
                }
            }
        }

        /// <summary>
        /// Instructs the APU to run a pair configuration and add a zone to the distribution box. Uses
        /// <see cref="NextZoneId"/> as the ID for the zone. The ID is incremented on success.
        /// The center point graph that is logged in case of error is <see cref="LastReflectionCenterPoints"/>.
        /// </summary>
        /// <remarks>
        /// This method is synchronous (blocks) because the APU does not support simultaneous commands while
        /// acquiring.
        /// </remarks>
        /// <returns>The zone added to the distribution box.</returns>
        /// <exception cref="APUDisconnectedException"></exception>
        /// <exception cref="NoZoneFoundException"></exception>
        /// <exception cref="TooManyZonesFoundException"></exception>
        public ZoneInfo AddZone()
        {
            CheckIsAPUConnected();

            lock (m_APULock)
            {
                IsAPUBusy = true;

                EventHandler<AcquiredReflectionGraphEventArgs> proxyEvent = (o, e) =>
                {
                    AddingZoneEvent.SafeInvoke(this, new AddingZoneEventArgs(NextZoneId, e.Progress));
                };
                APU.AcquiringReflectionGraphEvent += proxyEvent;

                try
                {
                    APU.RunConfiguration();
                    ReflectionCenterPoints centerPoints = APU.GetReflectionCenterPoints();
                    LastReflectionCenterPoints = centerPoints;
                    if (centerPoints == null || centerPoints.Points.Count == 0)
                    {
                        throw new NoZoneFoundException();
                    }
                    else if (centerPoints.Points.Count > 1)
                    {
                        throw new TooManyZonesFoundException();
                    }

                    // Zone length is measured from the reference point, not from the start of the
                    // cable.
                    Distance zoneLength = centerPoints.Points.First() - centerPoints.Reference;
                    ZoneInfo newZone = new ZoneInfo(NextZoneId, zoneLength);
                    m_DistributionBox.AssignZone(newZone);

                    // The ID is consumed only after AssignZone succeeds, so a failed detection or
                    // assignment reuses the same ID on the next attempt.
                    ++NextZoneId;

                    AddedZoneEvent.SafeInvoke(this, new AddedZoneEventArgs(newZone));
                    return newZone;
                }
                catch (TimeoutException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (System.IO.IOException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (InvalidOperationException ex)
                {
                    throw new APUDisconnectedException(ex); // Sometimes DotNetSerial will throw us a curve ball when the APU gets physically, abruptly disconnected.
                }
                finally
                {
                    APU.AcquiringReflectionGraphEvent -= proxyEvent;
                    IsAPUBusy = false;
                }
            }
        }

        /// <summary>
        /// Saves the port assignments to ports so the APU can recreate the user's actual configuration as much as possible.
        /// </summary>
        /// <exception cref="APUDisconnectedException"></exception>
        /// <exception cref="NoZoneFoundException"></exception>
        /// <exception cref="IncorrectNumberOfZonesException"></exception>
        public void SavePortConfiguration()
        {
            TimeSpan refreshInterval = TimeSpan.FromSeconds(1);
            TimeSpan timeout = TimeSpan.FromSeconds(60);

            CheckIsAPUConnected();

            EventHandler<AcquiredReflectionGraphEventArgs> proxyEvent = (o, e) =>
            {
                // Acquisition progress is scaled into the first 30% of the overall progress, so an
                // acquisition at 0.5 reports 0.15.
                ConfiguringPortsEvent.SafeInvoke(this, new ProgressReportedEventArgs(e.Progress * 0.3));
            };
            APU.AcquiringReflectionGraphEvent += proxyEvent;

            lock (m_APULock)
            {
                IsAPUBusy = true;

                try
                {
                    APU.RunConfiguration();
                    ReflectionCenterPoints centerPoints = APU.GetReflectionCenterPoints();
                    LastReflectionCenterPoints = centerPoints;

                    VerifyCenterPoints(centerPoints);

                    APU.SetReflectionCenterPoints(centerPoints);

                    ApuStatus status = APU.GetApuStatus();
                    TimeSpan delayed = TimeSpan.Zero;
                    // There are at most 60 one-second sleeps before giving up. The status is
                    // re-read after each sleep, so a unit that is already calibrated skips the
                    // loop.
                    while (delayed < timeout && status.BiasStatus != BiasStatuses.Achieve)
                    {
                        Thread.Sleep(refreshInterval);
                        status = APU.GetApuStatus();

                        // The first 30% of progress comes from acquisition and the remaining 70%
                        // from polling. Progress uses the time waited before this poll, so after
                        // 30 s of a 60 s timeout it reports 0.3 + 0.7 * 0.5 = 0.65. It never
                        // reaches 1.0 inside the loop.
                        double progress = 0.3 + 0.7 * (delayed.TotalSeconds / timeout.TotalSeconds);
                        ConfiguringPortsEvent.SafeInvoke(this, new ProgressReportedEventArgs(progress));

                        delayed = delayed + refreshInterval;
                    }

                    if (status.BiasStatus != BiasStatuses.Achieve)
                    {
                        throw new UnableToConfigureAPUException();
                    }

                    if (APUInfo.CenterPointsMapFeatureSupport == FeatureSupport.Full)
                    {
                        // The APU wants the indices of the zones in the order we've added them, which is an enumerated
                        // list of zone positions, essentially. The i'th zone on the cable has an index of i.
                        // We need to send the APU a list of distances, though. We're going to do it by sorting
                        // the zones by distance (which is different than how we add them to the list), instead.
                        List<int> centerPointMap = DistributionBox.Zones
                            .OrderBy(z => z.Length)
                            .Select(z => z.Id)
                            .ToList();

                        // Add in the null (reference) point and last zone (unterminated zone is generally included in these zones)
                        centerPointMap.Insert(0, 0);
                        // This reads Count after the insert above, so the appended index is one
                        // more than the number of zones.
                        centerPointMap.Add(centerPointMap.Count);

                        APU.SetCenterPointsMap(centerPointMap.ToArray());
                    }

                    ConfiguringPortsEvent.SafeInvoke(this, new ProgressReportedEventArgs(1.0));
                    ConfiguredPortsEvent.SafeInvoke(this, new EventArgs());
                }
                catch (TimeoutException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (System.IO.IOException ex)
                {
                    throw new APUDisconnectedException(ex);
                }
                catch (InvalidOperationException ex)
                {
                    throw new APUDisconnectedException(ex); // Sometimes DotNetSerial will throw us a curve ball when the APU gets physically, abruptly disconnected.
                }
                finally
                {
                    APU.AcquiringReflectionGraphEvent -= proxyEvent;
                    IsAPUBusy = false;
                }
            }
        }

        private void VerifyCenterPoints(ReflectionCenterPoints centerPoints)
        {
            if (centerPoints == null || centerPoints.Points.Count == 0)
            {
                throw new NoZoneFoundException();
            }
            else if (centerPoints.Points.Count != m_DistributionBox.ZoneCount)
            {
                throw new IncorrectNumberOfZonesException();
            }
        }

        private void CheckIsAPUConnected()
        {
            if (!IsAPUConnected)
            {
                // This connects on demand rather than throwing, so any command can surface the
                // exceptions ConnectAPU throws.
                ConnectAPU();
            }
        }
    }
}
