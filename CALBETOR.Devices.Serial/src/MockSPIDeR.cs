using System;
using System.Collections.Generic;
using System.IO.Ports;
using System.Linq;
using System.Threading;
using CALBETOR.Utilities.Extensions;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Stands in for a real SPIDeR. It produces generated reflection data and needs no serial port.
    /// Connect only sets a flag.
    /// </summary>
    public class MockSPIDeR : ISPIDeR
    {
        protected Distance m_CableLength;
        protected Distance m_LeadLength;
        protected ReflectionCenterPoints m_ReflectionCenterPoints;
        protected int[] m_CenterPointsMap;
        protected List<Reflection> m_LightIntensities;
        protected Dictionary<DACChannel, int> m_DACValues = new Dictionary<DACChannel, int>();
        protected bool m_TECEnabled = true;
        protected bool m_AutoLaserPower = true;
        protected int m_LaserSetPoint_mA = 100;
        public Version DSPVersion { get; set; }
        public string Model { get; set; }
        public string SerialNumber { get; set; }
        
        public MockSPIDeR()
        {
            Model = "FD525";
            DSPVersion = new Version("2.6.7");
            SerialNumber = "NCC1701";

            // Set up the various values to be used for the mock device.
            m_ReflectionCenterPoints = new ReflectionCenterPoints();
            m_ReflectionCenterPoints.Reference = Distance.FromMeters(20);
            m_ReflectionCenterPoints.Points.Add(Distance.FromMeters(100));
            m_ReflectionCenterPoints.NoiseFloor = Distance.FromMeters(120);
            m_CableLength = Distance.FromMeters(500);
            m_LeadLength = Distance.Zero;
            // This default map is returned as is. It is not checked against IsCenterPointMapValid
            // the way SetCenterPointsMap checks its input.
            m_CenterPointsMap = new int[] { 0,1,2 };

            // Create some sample light intensity data.
            m_LightIntensities = GenerateMockLightIntensities(m_ReflectionCenterPoints, m_CableLength);
        }

        /// <summary>
        /// Simulates acquiring a reflection graph (Light intensities and distances) with a
        /// delay for realistic use.
        /// </summary>
        /// <returns></returns>
        private List<Reflection> SimulateAcquireReflectionGraph()
        {
            // A new list is built on each call, so an earlier scan result is not changed by a
            // later one.
            List<Reflection> lightIntensitiesToReport = new List<Reflection>(m_LightIntensities.Count);

            for (int i = 0; i < m_LightIntensities.Count; i++)
            {
                // Sleeping on every entry slows down the acquisition too much. So, sleep every 10 entries, which averages
                // everything out to provide a more realistic simulation of what you would get with a real device, while
                // not slowing it down too much either.
                lightIntensitiesToReport.Add(m_LightIntensities[i]);
                // Progress is reported at index 0 and then every 10 entries. For 1000 samples that
                // is 100 progress events, about 300 ms of sleep in total.
                if (i % 10 == 0)
                {
                    Thread.Sleep(TimeSpan.FromMilliseconds(3));
                    // Progress is measured after adding the entry. At i = 0 with 1000 samples it
                    // is 0.001.
                    double progress = (double)lightIntensitiesToReport.Count / (double)m_LightIntensities.Count;
                    // Every event gets a read-only view of the same growing list, so a handler
                    // that keeps it will see entries added later.
                    this.AcquiringReflectionGraphEvent.SafeInvoke(this, new AcquiredReflectionGraphEventArgs(lightIntensitiesToReport.AsReadOnly(), progress));
                }
            }

            // Don't forget to send the final event.
            this.AcquiredReflectionGraphEvent.SafeInvoke(this, new AcquiredReflectionGraphEventArgs(lightIntensitiesToReport.AsReadOnly(), 1.0));
            return lightIntensitiesToReport;
        }

        /// <summary>
        /// Generates mock data to use in the emulation of the hardware.
        /// </summary>
        /// <param name="centerPoints">The set of light intensity center points to use.</param>
        /// <param name="cableLength">The length of the cable to simulate.</param>
        /// <returns></returns>
        private static List<Reflection> GenerateMockLightIntensities(ReflectionCenterPoints centerPoints, Distance cableLength)
        {
            // With no reflection points, an empty scan is returned, whatever the cable length.
            if (centerPoints == null || centerPoints.Points.Count == 0) return new List<Reflection>();

            // Create some random numbers to simulate breaks on the device.
            Random rnd = new Random((int)DateTime.Now.Ticks);

            // This is only the initial capacity. The loop below decides the real number of
            // samples.
            int numSamples = (int)Math.Ceiling(cableLength.TotalMeters / SPIDeRCommands.DistanceBetweenReflectionGraphValues.TotalMeters);
            List<Reflection> lightIntensities = new List<Reflection>(numSamples);

            int currentCenterPoint = 0;
            Distance breakInterest = centerPoints.Reference;
            for (Distance distance = Distance.Zero; distance < cableLength; distance += SPIDeRCommands.DistanceBetweenReflectionGraphValues)
            {
                // This is a crude hack to create a made up curve resembling a real Reflection Intensity graph.
                double d = breakInterest.TotalMeters / ((50 * Math.Abs(breakInterest.TotalMeters - distance.TotalMeters)) + breakInterest.TotalMeters + .0009765625);

                // Ensure that this distance isn't too close to the next center point. (20 meters is a magic number. I pulled it out of thin air.)
                if (currentCenterPoint < centerPoints.Points.Count && centerPoints.Points[currentCenterPoint] < distance + Distance.FromMeters(20))
                {
                    breakInterest = centerPoints.Points[currentCenterPoint];
                    currentCenterPoint++;
                }

                // Now, add a random noise factor to generate the reflection value, and add it to the reflections, so we get a fake-looking
                // graph.
                Reflection reflection = new Reflection(distance, d + (.1 * -rnd.NextDouble()));
                lightIntensities.Add(reflection);
            }

            return lightIntensities;
        }

        #region Verifying connected state
        private void CheckIsConnected()
        {
            // The mock needs Connect before most calls, just like a device would.
            if (!IsConnected) throw new InvalidOperationException("The SPIDeR must be connected before calling any methods.");
        }

        #endregion

        #region ISPIDeR Members

        public event EventHandler<AcquiredReflectionGraphEventArgs> AcquiringReflectionGraphEvent;

        public event EventHandler<AcquiredReflectionGraphEventArgs> AcquiredReflectionGraphEvent;

        public bool IsConnected { get; set; }

        public void Connect(string portName)
        {
            // The port name is ignored.
            IsConnected = true;
        }

        public void Disconnect()
        {
            IsConnected = false;
        }

        /// <summary>
        /// Returns information about the SPIDeR device.
        /// </summary>
        /// <returns></returns>
        public SPIDeRInfo GetInfo()
        {
            CheckIsConnected();
            // The mock has no real port, so a fixed label is returned.
            string port = "Mock Port"; // We don't actually have a port, but someone may need it in the future.
            string model = GetModel();
            string serialNumber = GetSerialNumber();
            int maxZones = GetMaxZones();
            Version dspVersion = GetDSPVersion();
            ProtectionTypes protectionType = GetProtectionType();
            DistributionBoxTypes distributionBoxType = GetDistributionBoxType();
            SensingFiberTypes sensingFiberType = GetSensingFiberType();
            string vender = GetVender();
            FeatureSupport centerPointsMapFeatureSupport = GetCenterPointsMapFeatureSupport();

            return new SPIDeRInfo(port, model, serialNumber, maxZones, dspVersion, protectionType, distributionBoxType, sensingFiberType, vender, centerPointsMapFeatureSupport);
        }

        /// <summary>
        /// Gets the status of the avalanche photodiode unit.
        /// </summary>
        /// <returns>The bias status</returns>
        public ApuStatus GetApuStatus()
        {
            CheckIsConnected();
            return new ApuStatus(BiasStatuses.Achieve);
        }

        /// <summary>
        /// Returns the currently set cable length.
        /// </summary>
        /// <returns></returns>
        public Distance GetCableLength()
        {
            CheckIsConnected();
            return m_CableLength;
        }

        /// <summary>
        /// Sets the cable length (dynamic range) of the SPIDeR. This
        /// value tells the SPIDeR how far along the cable to read.
        /// </summary>
        /// <param name="cableLength">The length of the cable.</param>
        public void SetCableLength(Distance cableLength)
        {
            CheckIsConnected();
            m_CableLength = cableLength;

            // After the cable length has been updated, we need to update our center points with the new simulated data.
            m_LightIntensities = GenerateMockLightIntensities(m_ReflectionCenterPoints, m_CableLength);
        }

        /// <summary>
        /// Gets the Distribution Box type
        /// </summary>
        /// <returns>The Distribution Box Type.</returns>
        public DistributionBoxTypes GetDistributionBoxType()
        {
            CheckIsConnected();
            return SPIDeRCommands.LookupDistributionBoxTypeFromModel(Model);
        }

        /// <summary>
        /// Gets the DSP Version.
        /// </summary>
        /// <returns></returns>
        public Version GetDSPVersion()
        {
            CheckIsConnected();
            return DSPVersion;
        }

        /// <summary>
        /// Gets the maximum number of zones that can be assigned to a SPIDeR.
        /// </summary>
        /// <returns>The maximum number of zones.</returns>
        public int GetMaxZones()
        {
            CheckIsConnected();
            return SPIDeRCommands.LookupMaxZonesFromModel(Model);
        }

        /// <summary>
        /// Gets the model number of the SPIDeR.
        /// </summary>
        /// <returns></returns>
        public string GetModel()
        {
            CheckIsConnected();
            return Model;
        }

        /// <summary>
        /// Returns the 'ProtectionType' of fibers on the SPIDeR.
        /// </summary>
        /// <returns></returns>
        public ProtectionTypes GetProtectionType()
        {
            CheckIsConnected();
            return SPIDeRCommands.LookupProtectionTypeFromModel(Model);
        }

        /// <summary>
        /// Gets the center points to use in calculating reference, noise floor, and reflection values.
        /// </summary>
        /// <returns>The set of reflection center points.</returns>
        public ReflectionCenterPoints GetReflectionCenterPoints()
        {
            CheckIsConnected();
            // The stored object itself is returned, so changing it does not regenerate the mock
            // data.
            return m_ReflectionCenterPoints;
        }

        /// <summary>
        /// Gets the Type of Sensing Fiber that is transmitted through the distribution box.
        /// </summary>
        /// <returns>The type of fiber.</returns>
        public SensingFiberTypes GetSensingFiberType()
        {
            CheckIsConnected();
            return SPIDeRCommands.LookupSensingFiberTypeFromModel(Model);
        }

        /// <summary>
        /// Gets the SPIDeR's serial number.
        /// </summary>
        /// <returns>The serial number.</returns>
        public string GetSerialNumber()
        {
            CheckIsConnected();
            return SerialNumber;
        }

        /// <summary>
        /// Gets the 'Vender' for this SPIDeR.
        /// </summary>
        /// <returns></returns>
        public string GetVender()
        {
            CheckIsConnected();
            return SPIDeRCommands.LookupVenderFromModel(Model);
        }

        /// <summary>
        /// Simulates the configuration routine on the SPIDeR by acquiring the mock light intensities.
        /// </summary>
        public List<Reflection> RunConfiguration()
        {
            CheckIsConnected();
            return SimulateAcquireReflectionGraph();
        }

        /// <summary>
        /// Simulates a Scan on the SPIDeR by acquiring the mock light intensities.
        /// </summary>
        /// <returns>The set of lightIntensities.</returns>
        public List<Reflection> RunScan()
        {
            CheckIsConnected();
            return SimulateAcquireReflectionGraph();
        }

        /// <summary>
        /// Sets the reflection Center Points to use in the calculation of reference, noise floor, and reflections.
        /// </summary>
        /// <param name="centerPoints">The set of centerpoints to set.</param>
        public void SetReflectionCenterPoints(ReflectionCenterPoints centerPoints)
        {
            CheckIsConnected();
            m_ReflectionCenterPoints = centerPoints;

            // After the reflection center points have been updated, update the simulated
            // data we'll be acquiring when RunScan() or RunConfiguration() is called.
            m_LightIntensities = GenerateMockLightIntensities(m_ReflectionCenterPoints, m_CableLength);
        }

        /// <summary>
        /// Gets the lead length value from the device.
        /// </summary>
        /// <returns></returns>
        public Distance GetLeadLength()
        {
            CheckIsConnected();
            return m_LeadLength;
        }

        /// <summary>
        /// Sets the lead lenth on the device.
        /// </summary>
        /// <param name="leadLength"></param>
        public void SetLeadLength(Distance leadLength)
        {
            CheckIsConnected();
            m_LeadLength = leadLength;
        }

        /// <summary>
        /// Returns whether or not the SPIDeR's firmware
        /// supports get/set center points maps.
        /// </summary>
        /// <returns></returns>
        public FeatureSupport GetCenterPointsMapFeatureSupport()
        {
            // GetDSPVersion checks that the device is connected, so this method needs a connection
            // while the map get and set do not.
            var dspVersion = GetDSPVersion();
            return SPIDeRCommands.LookupCenterPointsMapFeatureSupportFromDSPVersion(dspVersion);
        }

        /// <summary>
        /// Returns the center points map from the SPIDeR.
        /// </summary>
        /// <returns></returns>
        public int[] GetCenterPointsMap()
        {
            return m_CenterPointsMap;
        }

        /// <summary>
        /// Sets the center points map on the SPIDeR.
        /// </summary>
        /// <param name="centerPointMap">the center points map to set.</param>
        public void SetCenterPointsMap(int[] centerPointMap)
        {
            // Ensure we have a valid center points map.
            if (!SPIDeRCommands.IsCenterPointMapValid(centerPointMap))
            {
                throw new ArgumentException("Invalid Center Points");
            }
            m_CenterPointsMap = centerPointMap;
        }

        /// <summary>
        /// Returns the value last set on the channel, or 0 for a channel never set.
        /// </summary>
        public int GetDACValue(DACChannel channel)
        {
            CheckIsConnected();
            int value;
            m_DACValues.TryGetValue(channel, out value);
            return value;
        }

        public void SetDACValue(DACChannel channel, int value)
        {
            CheckIsConnected();
            m_DACValues[channel] = value;
        }

        public bool GetTECEnable()
        {
            CheckIsConnected();
            return m_TECEnabled;
        }

        public void SetTECEnable(bool enabled)
        {
            CheckIsConnected();
            m_TECEnabled = enabled;
        }

        public bool GetAutoLaserPower()
        {
            CheckIsConnected();
            return m_AutoLaserPower;
        }

        public void SetAutoLaserPower(bool enabled)
        {
            CheckIsConnected();
            m_AutoLaserPower = enabled;
        }

        /// <summary>
        /// The mock's laser runs at its set point; the temperatures are fixed room values.
        /// </summary>
        public LaserStats GetLaserStats()
        {
            CheckIsConnected();
            return new LaserStats { LaserCurrent_mA = m_LaserSetPoint_mA, LaserTemp_C = 25, BoardTemp_C = 30 };
        }

        public double? GetLaserSetPoint_mA()
        {
            CheckIsConnected();
            return m_LaserSetPoint_mA;
        }

        public void SetLaserSetPoint(int laserPower_mA)
        {
            CheckIsConnected();
            m_LaserSetPoint_mA = laserPower_mA;
        }
        #endregion
    }
}
