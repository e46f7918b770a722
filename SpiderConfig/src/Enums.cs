using System.Windows.Forms;

namespace SpiderConfig
{
    enum TE_ScanType
    {
        SCANTYPE_IDLE,
        SCANTYPE_SCAN_ONCE,
        SCANTYPE_SCAN_REPEAT,
        SCANTYPE_CALIBRATION,
    }
    /// <summary>
    /// Underscore members hold positions 0 and 3 so the named values keep their numeric codes.
    /// </summary>
    enum E_BiasEndStatus
    {
        _unknown_0,
        ACHIEVE,
        STEEP,
        _unknown_3,
        RAISE
    }

    enum TE_UI_Mode
    {
        FILE_ONLY = 0,
        ALL_FUNCTIONS = 1,
    }

    /// <summary>
    /// Results of APUInterface.GetAPUStatus, which returns how many status values the unit sent.
    /// A full answer (status, mode, bias) means the unit is still being polled while it adjusts.
    /// </summary>
    static class TE_COM_Command_Status
    {
        public const int STAT_BUSY = 3;
    }
}
