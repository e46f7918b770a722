using System;
using System.Collections.Generic;
using System.Linq;
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// PortInfo is the structure that holds information about a given distribution box port, including 
    /// it's name, delay coil length, and maximum allowable zones per port. Also, includes information about which
    /// zones are assigned to the port. Plus, helper methods for adding and removing zones from the port.
    /// </summary>
    public class PortInfo
    {
        /// <summary>
        /// Backing field for the Zones property.
        /// </summary>
        private List<ZoneInfo> m_Zones;

        /// <summary>
        /// The name of the port.
        /// </summary>
        public string Name { get; private set; }
        /// <summary>
        /// The length of the Delay Coil.
        /// </summary>
        public Distance DelayCoil { get; private set; }
        /// <summary>
        /// The maximum number of zones that can be assigned to a port.
        /// </summary>
        public int MaxZones { get; private set; }

        /// <summary>
        /// Contains the number of zones that have been assigned to this port.
        /// </summary>
        public int ZoneCount
        {
            get { return m_Zones.Count; }
        }

        /// <summary>
        /// Contains a copy of all of the zones that have been assigned to this port.
        /// </summary>
        public IEnumerable<ZoneInfo> Zones
        {
            // Callers get a copy of the list, so they cannot add zones without going through
            // AddZone.
            get { return new List<ZoneInfo>(m_Zones); }
        }

        /// <summary>
        /// True if no more zones can be assigned to the port.
        /// </summary>
        public bool IsFull
        {
            // This uses >= and not ==, so the port also counts as full if the count ever goes past
            // the limit.
            get { return ZoneCount >= MaxZones; }
        }

        /// <summary>
        /// Constructor for the port information.
        /// </summary>
        /// <param name="name">The name of the port.</param>
        /// <param name="delayCoil">The length of the delay coil.</param>
        /// <param name="maxZones">The maximum number of zones that can be assigned to the port.</param>
        public PortInfo(string name, Distance delayCoil, int maxZones)
        {
            // A maximum of zero would leave a port that is always full.
            if (maxZones < 1) throw new ArgumentOutOfRangeException(); // A port must accept at least one zone.
            Name = name;
            DelayCoil = delayCoil;
            MaxZones = maxZones;

            // Initialize the zones collection to an empty collection.
            m_Zones = new List<ZoneInfo>();
        }

        /// <summary>
        /// Adds a zone to this port.
        /// </summary>
        /// <param name="zone">The zone to add to the port.</param>
        public void AddZone(ZoneInfo zone)
        {
            // This is the same rule as IsFull. It is checked again because callers may skip
            // IsFull.
            if (m_Zones.Count >= MaxZones) throw new InvalidOperationException("Zone cannot be added to the port because the port has reached the maximum number of zones.");

            m_Zones.Add(zone);
        }

        /// <summary>
        /// Removes the given zone from the port.
        /// </summary>
        /// <param name="zone">The zone to remove from the port.</param>
        /// <returns>True if the zone was removed from this port.</returns>
        public bool RemoveZone(ZoneInfo zone)
        {
            // Matches by reference. Returns false if the zone is not on this port.
            return m_Zones.Remove(zone);
        }

        /// <summary>
        /// Clears all zones from this port. (Used by the automatic optimization logic.)
        /// </summary>
        public void ClearZones()
        {
            m_Zones.Clear();
        }
    }
}
