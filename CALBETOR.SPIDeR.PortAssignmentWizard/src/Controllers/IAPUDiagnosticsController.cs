using System;
using CALBETOR.Devices.Serial;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    /// <summary>
    /// What the diagnostics window reads and switches: the unit in use, or the mock in its place.
    /// </summary>
    public interface IAPUDiagnosticsController
    {
        event EventHandler<APUChangedEventArgs> APUChangedEvent;

        ISPIDeR APU { get; }
        bool UseMockAPU { get; set; }
        ReflectionCenterPoints LastReflectionCenterPoints { get; }
    }
}
