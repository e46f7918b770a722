using System;
using System.Collections.Generic;
using System.Linq;
using CALBETOR.Utilities.Units;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// A Distribution Box that a SPIDeR applies its settings to.
    /// </summary>
    public abstract class DistributionBox : IDistributionBox
    {
        /// <summary>
        /// Triggers when a zone is added to the granparent SPIDeR object.
        /// </summary>
        public event EventHandler ZoneAddedEvent;
        /// <summary>
        /// Triggers when all zones have been cleared from the granparent SPIDeR object.
        /// </summary>
        public event EventHandler ZonesClearedEvent;

        /// <summary>
        /// This is the minimum space between zones required in a distribution box. FWIW, this
        /// is usually 12 meters.
        /// </summary>
        protected static readonly Distance DefaultMinimumSpaceBetweenZones = Distance.FromMeters(12);
        /// <summary>
        /// This is the extra length added by the test port. FWIW, this is usually 0.
        /// </summary>
        protected static readonly Distance DefaultTestPortDelayCoil = Distance.Zero;
        /// <summary>
        /// This is the distance added when searching for extra zones. For example, if a zone set contains 3 zones and
        /// only 2 can fit in the box, 25 more meters is added until it can fit.
        /// </summary>
        protected static readonly Distance DefaultExternalDelayCoilIntervalLength = Distance.FromMeters(25);

        /// <summary>
        /// This is the epsilon comparer used when comparing zones for optimization.
        /// </summary>
        protected static readonly Distance DistancecomparisonEpsilon = Distance.FromMeters(0.2);

        /// <summary>
        /// Contains a copy of all the ports, with a copy of all the zone information associated with them.
        /// </summary>
        public List<PortInfo> Ports
        {
            get
            {
                // A new list is returned, but the PortInfo objects inside it are the same
                // instances the box uses, so changing them changes the box.
                return new List<PortInfo>(m_Ports);
            }
        }

        /// <summary>
        /// The number of ports in the distribution box.
        /// </summary>
        public int PortCount
        {
            get
            {
                return m_Ports.Count;
            }
        }

        /// <summary>
        /// Contains a copy of all the zones, assigned to ports in this distribution box.
        /// </summary>
        public List<ZoneInfo> Zones
        {
            get
            {
                // The list is freshly built, but each ZoneInfo in it is the instance held by its
                // port.
                return m_Ports.SelectMany(port => port.Zones, (port, zone) => zone).ToList();
            }
        }

        /// <summary>
        /// The number of Zones in the distribution box.
        /// </summary>
        public int ZoneCount
        {
            get
            {
                return m_Ports.Sum(p => p.ZoneCount);
            }
        }

        /// <summary>
        /// The maximum number of zones in the distribution box.
        /// </summary>
        public int MaxZones
        {
            get
            {
                return m_Ports.Sum(p => p.MaxZones);
            }
        }

        /// <summary>
        /// The minimum length of space, extra coil, etc. that must be between zones. 
        /// </summary>
        public Distance MinimumSpaceBetweenZones { get; protected set; }

        /// <summary>
        /// The value of the a given distribution box's TestPort Delay Coil. (The extra coil required after
        /// the final port on the distribution box.
        /// </summary>
        public Distance TestPortDelayCoil { get; protected set; }

        /// <summary>
        /// contains a backing field for the ExternalDelayCoilIntervalLength property.
        /// </summary>
        private Distance m_ExternalDelayCoilIntervalLength;
        /// <summary>
        /// The increment (above and below the lowest length of all zones) in which to extend the 
        /// assigned zone set until a new zone can be added.
        /// </summary>
        public Distance ExternalDelayCoilIntervalLength
        { 
            get
            {
                return m_ExternalDelayCoilIntervalLength;
            }
            protected set
            {
                // Steps shorter than one meter are refused so the assignment loop in AssignZone
                // grows by a useful amount on each pass.
                if (value < Distance.FromMeters(1.0)) throw new ArgumentOutOfRangeException("The Delay Coil Segment Length must be at least one meter.");
                m_ExternalDelayCoilIntervalLength = value;
            }
        }

        /// <summary>
        /// Default constructor.
        /// </summary>
        public DistributionBox()
        {
            m_Ports = new List<PortInfo>();
            this.MinimumSpaceBetweenZones = DefaultMinimumSpaceBetweenZones;
            this.TestPortDelayCoil = DefaultTestPortDelayCoil;
            this.ExternalDelayCoilIntervalLength = DefaultExternalDelayCoilIntervalLength;
        }
        /// <summary>
        /// Constructor that sets a custom minimum space between zones.
        /// </summary>
        /// <param name="minimumSpaceBetweenZones">The minimum space required between zones.</param>
        public DistributionBox(Distance minimumSpaceBetweenZones)
            : this()
        {
            // This runs after the default constructor, so only the spacing changes and the other
            // defaults stay.
            this.MinimumSpaceBetweenZones = minimumSpaceBetweenZones;
        }

        /// <summary>
        /// Gets and sets ports associated with this distribution box.
        /// </summary>
        protected List<PortInfo> m_Ports;

        /// <summary>
        /// Attempts to add a zone to the distribution box in such a way to maintain a minimum of 12 meters between this
        /// distribution box, and every other zone in the set. 
        /// </summary>
        /// <param name="zoneInfo">The new zone to attempt to add.</param>
        public virtual void AssignZone(ZoneInfo zoneInfo)
        {
            // Check input
            if (zoneInfo == null) throw new ArgumentNullException("zoneInfo");
            // The box must have free room before anything is cleared and rebuilt below.
            if (this.ZoneCount >= this.MaxZones) throw new InvalidOperationException("The distribution box is full and no more zones can be assigned to it.");

            // Make a copy of the zone
            var zones = Zones;
            // Contains compares references here, so a separate ZoneInfo with the same Id is not
            // caught.
            if (zones.Contains(zoneInfo)) throw new InvalidOperationException(string.Format("Zone {0} has already been assigned", zoneInfo.Id));
            // This changes the caller's object. With a 75 m test port coil, a 300 m zone is stored
            // as 225 m. It is subtracted only once, when the zone is first assigned.
            zoneInfo.Length -= this.TestPortDelayCoil;
            zones.Add(zoneInfo);

            // resort the zones by length, then in cases where two zones are of equal length, by id.
            var sortedZones = zones.OrderBy(z => z.Length).ThenBy(z => z.Id).ToList();

            // This algorithm works like this:
            // For every port, starting at the lowest length of zone
            //    While the port isn't full and there are zones remaining to assign, add the zone with the lowest length to the port.
            //    It may not be possible to add the zones to the ports due to distance requirements
            //    Increase the length of all zones by a given delay coil segment length, then try again.
            //    (essentially, it's the knapsack problem with some extra distance logic.)
            // We exit this algorithm when all zones have been added to a port (the zones list is empty).

            // Clear sorted zone list, and add them back in an appropriate order.
            this.ClearZones();
            // Every pass of the while loop adds one more interval of external coil to the zones
            // still left. With the default 25 m, the first pass uses 0 m, the second 25 m, the
            // third 50 m.
            Distance externalDelayCoilToAdd = Distance.Zero;
            // The loop always ends, because the capacity check above leaves a free slot for every
            // zone. In the worst case the extra coil grows until the remaining zones are far
            // enough from all placed zones.
            while (sortedZones.Count > 0)
            {
                foreach (var port in m_Ports)
                {
                    // For the current port, add as many zones that fit into the port, until we're out of 
                    // zones or the port is full.
                    for (int i = 0; i < sortedZones.Count && !port.IsFull; i++)
                    {
                        var zone = sortedZones[i];
                        // Zones already placed keep the coil value they had when they were placed.
                        // Only zones that are still left get the new value.
                        zone.ExternalDelayCoil = externalDelayCoilToAdd;
                        if (this.CanAddToPort(zone, port))
                        {
                            port.AddZone(zone);
                            // Removing from the list being indexed works only because i is moved
                            // back below.
                            sortedZones.Remove(zone);

                            // The next zone will be shifted into the position
                            // of this zone, therefore we must decrement i.
                            --i; 
                        }
                    }
                }

                // Add on the extra distance required for the zones that are still unassigned.
                externalDelayCoilToAdd += this.ExternalDelayCoilIntervalLength;
            }
            // ClearZones above has already raised ZonesClearedEvent, so one assignment raises two
            // events.
            this.ZoneAddedEvent.SafeInvoke(this, new EventArgs());
        }

        /// <summary>
        /// Empties every port. The port list and the box settings are kept.
        /// </summary>
        public void ClearZones()
        {
            foreach (var port in m_Ports)
            {
                port.ClearZones();
            }

            this.ZonesClearedEvent.SafeInvoke(this, new EventArgs());
        }

        /// <summary>
        /// Determines if a zone can connect to the port and still maintain the minimum seperation between the rest of the connected zones.
        /// </summary>
        /// <param name="newZone">the zone to check.</param>
        /// <param name="targetPort">The port the zone would be connected to.</param>
        /// <returns>True if the zone can be added to the port.</returns>
        protected bool CanAddToPort(ZoneInfo newZone, PortInfo targetPort)
        {
            // If the port is full, then we can just skip the thing altogether.
            if (targetPort.IsFull) return false; 
            
            // The effective length is the zone length plus its external coil plus the port's own
            // delay coil. For example, a 100 m zone on port C of an FD508 gets 0 + 40 = 140 m.
            Distance zoneLength = newZone.Length + newZone.ExternalDelayCoil + targetPort.DelayCoil;
            foreach (PortInfo port in m_Ports)
            {
                foreach (ZoneInfo zone in port.Zones)
                {
                    // Subtract the epsilon value, so that if the zones are EXACTLY the minimum space apart, then it will still pass the check.
                    if (zoneLength.IsNear(zone.Length + zone.ExternalDelayCoil + port.DelayCoil, MinimumSpaceBetweenZones - DistancecomparisonEpsilon))
                    {
                        return false;
                    }
                }
            }
            return true;
        }
    }
}
