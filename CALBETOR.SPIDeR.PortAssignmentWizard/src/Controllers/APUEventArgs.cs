/*
 * Event payloads for device work: connection info, a progress value, the zone being added or just
 * added, and a busy flag. Each class takes its values in the constructor and exposes them through
 * properties with private setters, so handlers receive read-only snapshots.
 */
using System;
using CALBETOR.Devices.Serial;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    public class APUConnectedEventArgs : EventArgs
    {
        public APUConnectedEventArgs(SPIDeRInfo apuInfo)
        {
            this.APUInfo = apuInfo;
        }

        public SPIDeRInfo APUInfo
        {
            get;
            private set;
        }
    }

    public class ProgressReportedEventArgs : EventArgs
    {
        /// <summary>
        /// The value is stored as given; no range is checked here, so the raiser decides the scale
        /// and keeps it in bounds.
        /// </summary>
        public ProgressReportedEventArgs(double progress)
        {
            this.Progress = progress;
        }

        public double Progress
        {
            get;
            private set;
        }
    }

    /// <summary>
    /// Derives from the progress payload so that one event can carry both the zone id being added
    /// and the overall progress, and can be handled anywhere a ProgressReportedEventArgs is
    /// expected.
    /// </summary>
    public class AddingZoneEventArgs : ProgressReportedEventArgs
    {
        public AddingZoneEventArgs(int zoneId, double progress)
            : base(progress)
        {
            this.ZoneId = zoneId;
        }

        public int ZoneId
        {
            get;
            private set;
        }
    }

    public class AddedZoneEventArgs : EventArgs
    {
        public AddedZoneEventArgs(ZoneInfo zoneInfo)
        {
            this.ZoneInfo = zoneInfo;
        }

        public ZoneInfo ZoneInfo
        {
            get;
            private set;
        }
    }

    public class APUBusyChangedEventArgs : EventArgs
    {
        public APUBusyChangedEventArgs(bool isAPUBusy)
        {
            this.IsAPUBusy = isAPUBusy;
        }

        public bool IsAPUBusy { get; private set; }
    }
}
