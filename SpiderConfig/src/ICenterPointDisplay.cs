using System;

namespace SpiderConfig
{
    interface ICenterPointDisplay
    {
        int Count { get;}

        double GetCenterPoint(int i);
        int GetZone(int i);

        /// <summary>
        /// returns true in the case of default ordering
        /// </summary>
        bool HasDefaultOrdering { get;}
        /// <summary>
        /// returns true in case two reflection points have the same zone number
        /// </summary>
        bool HasZoneMapConflicts { get;}
        bool HasInvalidZoneSpacing { get;}

        /// <summary>
        /// Insert a new center point at index i (formerly in position i)
        /// </summary>
        void InsertCenterPoint(int i, double round_value);

        /// <summary>
        /// returns true iff the noise floor center point is currently selected
        /// </summary>
        bool IsNoiseFloorSelected { get; }

        /// <summary>
        /// Reflector i gets zone i. cpns_m must hold at least the Reference and Noise Floor
        /// positions.
        /// </summary>
        void Load(double[] cpns_m);

        void Load(double[] cpns_m, int[] zone_mapping);

        /// <summary>
        /// Does nothing for an out-of-range index or when only three points remain.
        /// </summary>
        void RemoveCenterPoint(int i);

        /// <summary>
        /// Reset zone ordering. I.e. zone number for reflection row i is equal to i
        /// </summary>
        void ResetZoneOrdering();

        void SelectCenterPoint(int i);

        int SelectedIndex { get; }
        event EventHandler SelectionChanged;

        void SetZone(int i, int zonenum);
        /// <summary>
        /// Allow user to change zone ordering, adding or deleting reflectors
        /// </summary>
        bool ZoneReorderingEnabled { get; set; }
    }
}
