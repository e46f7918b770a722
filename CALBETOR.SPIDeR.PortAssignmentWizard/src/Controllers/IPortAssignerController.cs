/*
 * Declares the port assignment steps and the events that report their progress.
 * WizardAPUController implements it together with IAPUDiagnosticsController as a single instance,
 * so the pages and the diagnostics window work on the same unit.
 */
using System;
using System.Collections.Generic;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    /// <summary>
    /// The port assignment steps, as the wizard pages drive them.
    /// </summary>
    public interface IPortAssignerController
    {
        event EventHandler<APUConnectedEventArgs> APUConnectedEvent;
        event EventHandler APUDisconnectedEvent;
        event EventHandler<ProgressReportedEventArgs> ConfiguringCableEvent;
        event EventHandler<AddingZoneEventArgs> AddingZoneEvent;
        event EventHandler<AddedZoneEventArgs> AddedZoneEvent;
        event EventHandler<ProgressReportedEventArgs> ConfiguringPortsEvent;

        SPIDeRInfo APUInfo { get; }
        IDistributionBox DistributionBox { get; }
        IEnumerable<PortInfo> Ports { get; }
        int NextZoneId { get; }
        bool UserNeedsToProvideLeadLength { get; }

        /// <summary>
        /// BusinessRules.IsAPUSupported takes this info to judge whether the unit's DSP firmware is
        /// new enough.
        /// </summary>
        SPIDeRInfo ConnectAPU();
        void DisconnectAPU();
        Distance GetLeadLength();
        /// <summary>
        /// Both lengths are Distance values held in meters.
        /// </summary>
        void ConfigureCable(Distance longestZoneLength, Distance leadLength);
        ZoneInfo AddZone();
        void SavePortConfiguration();
    }
}
