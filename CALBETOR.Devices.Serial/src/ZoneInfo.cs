using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Holds information about a distribution box zone.
    /// </summary>
    public class ZoneInfo
    {
        public int Id { get; private set; }
        /// <summary>
        /// Length can be changed by the distribution box during assignment.
        /// </summary>
        public Distance Length { get; set; }
        /// <summary>
        /// The distribution box overwrites this on every assignment pass.
        /// </summary>
        public Distance ExternalDelayCoil { get; set; }

        /// <summary>
        /// Constructor for a zone.
        /// </summary>
        /// <param name="id">The id of the zone.</param>
        /// <param name="length">Length of the zone.</param>
        public ZoneInfo(int id, Distance length)
        {
            Id = id;
            Length = length;
        }
        /// <summary>
        /// Copy constructor. It copies all three values, including any coil already set.
        /// </summary>
        public ZoneInfo(ZoneInfo zoneInfo)
        {
            Id = zoneInfo.Id;
            Length = zoneInfo.Length;
            ExternalDelayCoil = zoneInfo.ExternalDelayCoil;
        }
    }
}
