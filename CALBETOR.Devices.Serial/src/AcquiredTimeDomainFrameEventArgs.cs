using System;
using System.Collections.Generic;

namespace CALBETOR.Devices.Serial
{
    /// <summary>
    /// Passes the acquired values when the SPIDeR acquires a time domain frame.
    /// </summary>
    public class AcquiredTimeDomainFrameEventArgs : EventArgs
    {
        public List<double> TimeDomainData { get; private set; }
        public List<ushort> RawTimeDomainData { get; private set; }
        public ushort RawAPUStatusFlags { get; private set; }
        
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="timeDomainData">The acquired time domain data.</param>
        /// <param name="rawTimeDomainData">The raw acquired time domain data.</param>
        /// <param name="rawAPUStatusFlags">The raw APU status flags.</param>
        public AcquiredTimeDomainFrameEventArgs(List<double> timeDomainData, List<ushort> rawTimeDomainData, ushort rawAPUStatusFlags)
        {
            // The lists are stored as given, not copied.
            TimeDomainData = timeDomainData;
            RawTimeDomainData = rawTimeDomainData;
            RawAPUStatusFlags = rawAPUStatusFlags;
        }
    }
}
