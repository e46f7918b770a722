/*
 * Declares what a distribution box exposes: port and zone lists with their counts and a zone
 * limit, delay-coil and zone-spacing distances, methods to assign or clear zones, and events for
 * those changes.
 */
using System;
using System.Collections.Generic;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    public interface IDistributionBox
    {
        Distance ExternalDelayCoilIntervalLength { get; }
        int MaxZones { get; }
        Distance MinimumSpaceBetweenZones { get; }
        int PortCount { get; }
        List<PortInfo> Ports { get; }
        Distance TestPortDelayCoil { get; }
        int ZoneCount { get; }
        List<ZoneInfo> Zones { get; }
        event EventHandler ZoneAddedEvent;
        event EventHandler ZonesClearedEvent;

        void AssignZone(ZoneInfo zoneInfo);
        void ClearZones();
    }
}
