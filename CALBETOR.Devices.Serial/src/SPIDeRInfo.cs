/*
 * Carries the device details that GetInfo gathers through its separate getters, one value per
 * property; each is set once in the constructor and is only readable from outside.
 */
using System;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// return structure which contains all of the available Information about a given SPIDeR
    /// </summary>
    public class SPIDeRInfo
    {
        /// <summary>
        /// The mock fills this with a fixed placeholder, since it opens no real port.
        /// </summary>
        public string Port { get; private set; }
        public string Model { get; private set; }
        public string SerialNumber { get; private set; }
        public int MaxZones { get; private set; }
        public Version DSPVersion { get; private set; }
        public ProtectionTypes ProtectionType { get; private set; }
        public DistributionBoxTypes DistributionBoxType { get; private set; }
        public SensingFiberTypes SensingFiberType { get; private set; }
        public string Vender { get; private set; }
        /// <summary>
        /// Derived from the DSP version rather than the model, unlike the other lookups.
        /// </summary>
        public FeatureSupport CenterPointsMapFeatureSupport { get; private set; }

        /// <summary>
        /// Stores arguments as given, with no null or range checks.
        /// </summary>
        public SPIDeRInfo(string port, string model, string serialNumber, int maxZones, Version dspVersion, ProtectionTypes protectionType, DistributionBoxTypes distributionBoxType, SensingFiberTypes sensingFiberType, string vender, FeatureSupport centerPointsMapFeatureSupport)
        {
            Port = port;
            Model = model;
            SerialNumber = serialNumber;
            MaxZones = maxZones;
            DSPVersion = dspVersion;
            ProtectionType = protectionType;
            DistributionBoxType = distributionBoxType;
            SensingFiberType = sensingFiberType;
            Vender = vender;
            CenterPointsMapFeatureSupport = centerPointsMapFeatureSupport;
        }
    }
}
