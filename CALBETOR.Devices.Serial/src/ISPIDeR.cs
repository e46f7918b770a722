/*
 * Declares the operations of a serial-connected sensing device. It connects and disconnects by
 * port name and reads identity and configuration values. It runs configuration and scan passes,
 * each returning a list of reflections, and raises events around reflection-graph acquisition. It
 * also reads and writes lengths, reflection center points, the optional center point map, DAC
 * channels, TEC control and laser settings. The interface itself fixes no call order and holds no
 * state.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using CALBETOR.Utilities;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    public interface ISPIDeR
    {
        // info
        bool IsConnected { get; }
        void Connect(string portName);
        void Disconnect();
        SPIDeRInfo GetInfo();

        ApuStatus GetApuStatus();
        Distance GetCableLength();
        DistributionBoxTypes GetDistributionBoxType();
        Version GetDSPVersion();
        int GetMaxZones();
        string GetModel();
        ProtectionTypes GetProtectionType();
        ReflectionCenterPoints GetReflectionCenterPoints();
        SensingFiberTypes GetSensingFiberType();
        string GetSerialNumber();
        string GetVender();

        // acquired reflection graph
        event EventHandler<AcquiredReflectionGraphEventArgs> AcquiringReflectionGraphEvent;
        event EventHandler<AcquiredReflectionGraphEventArgs> AcquiredReflectionGraphEvent;
        List<Reflection> RunConfiguration();
        List<Reflection> RunScan();

        // config
        void SetCableLength(Distance cableLength);
        void SetReflectionCenterPoints(ReflectionCenterPoints centerPoints);

        Distance GetLeadLength();
        void SetLeadLength(Distance leadLength);

        // Center Point Map is an optional feature, supported from DSP version v2.7.1 below v2.8
        // and from v2.9 onwards.
        FeatureSupport GetCenterPointsMapFeatureSupport();
        int[] GetCenterPointsMap();
        void SetCenterPointsMap(int[] centerPointMap);

        // Analysis Configuration Commands
        int GetDACValue(DACChannel channel);
        void SetDACValue(DACChannel channel, int value);

        // TEC Control
        bool GetTECEnable();
        void SetTECEnable(bool enabled);

        // Laser Control
        bool GetAutoLaserPower();
        void SetAutoLaserPower(bool enabled);
        LaserStats GetLaserStats();
        double? GetLaserSetPoint_mA();
        /// <summary>
        /// This setter takes whole milliamps, but GetLaserSetPoint_mA returns a nullable double, so
        /// a value read back may not match the type that is written.
        /// </summary>
        void SetLaserSetPoint(int laserPower_mA);
    }
}
