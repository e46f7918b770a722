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
}
