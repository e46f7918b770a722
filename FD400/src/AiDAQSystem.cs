namespace FD400
{
    /// <summary>
    /// _ISpectralEvents_OnSaveFileEventHandler delegate
    /// </summary>
    /// <param name="FileHead">[out] </param>
    /// <param name="ZONE">[out] </param>
    /// <param name="FileSeq">[out] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_OnSaveFileEventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string FileHead, out short ZONE, out short FileSeq);

    /// <summary>
    /// _ISpectralEvents_RawReadyEventHandler delegate
    /// </summary>
    /// <param name="vRaw">[in] </param>
    /// <param name="Ref">[in] </param>
    /// <param name="APD">[in] </param>
    /// <param name="Noise">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_RawReadyEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vRaw, [System.Runtime.InteropServices.In] short Ref, [System.Runtime.InteropServices.In] short APD, [System.Runtime.InteropServices.In] short Noise);

    /// <summary>
    /// _ISpectralEvents_SaveCompleteEventHandler delegate
    /// </summary>
    /// <param name="Filename">[in] </param>
    /// <param name="PARAM">[in] </param>
    /// <param name="hrResult">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_SaveCompleteEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.In] bool PARAM, [System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Error)] int hrResult);

    /// <summary>
    /// _ISpectralEvents_SaveEventEventHandler delegate
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_SaveEventEventHandler();

    /// <summary>
    /// _ISpectralEvents_SpectralReadyEventHandler delegate
    /// </summary>
    /// <param name="vSpectral">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_SpectralReadyEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vSpectral);

    /// <summary>
    /// _ISpectralEvents_RawReflReadyEventHandler delegate
    /// </summary>
    /// <param name="vRaw">[in] </param>
    /// <param name="Status">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_RawReflReadyEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vRaw, [System.Runtime.InteropServices.In] int Status);

    /// <summary>
    /// _ISpectralEvents_RawConfigReadyEventHandler delegate
    /// </summary>
    /// <param name="vRaw">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_RawConfigReadyEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vRaw);

    /// <summary>
    /// _ISpectralEvents_StatusReadyEventHandler delegate
    /// </summary>
    /// <param name="vStatus">[in] </param>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISpectralEvents_StatusReadyEventHandler([System.Runtime.InteropServices.In][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vStatus);

    /// <summary>
    /// eAPUInfo enumeration
    /// </summary>
    public enum eAPUInfo
    {

        /// <summary>Constant ZONE with value of 0</summary>
        ZONE = 0,

        /// <summary>Constant PARAM with value of 1</summary>
        PARAM = 1,

        /// <summary>Constant APU_PARAM with value of 2</summary>
        APU_PARAM = 2,

        /// <summary>Constant BOTH with value of 3</summary>
        BOTH = 3,

        /// <summary>Constant HZONE_PARAM with value of 4</summary>
        HZONE_PARAM = 4,
    }

    /// <summary>
    /// eCOM_Mode enumeration
    /// </summary>
    public enum eCOM_Mode
    {

        /// <summary>Constant SIMPLE with value of 0</summary>
        SIMPLE = 0,

        /// <summary>Constant ADVANCED with value of 1</summary>
        ADVANCED = 1,
    }

    /// <summary>
    /// eHyperzoneUsage enumeration
    /// </summary>
    public enum eHyperzoneUsage
    {

        /// <summary>Constant FENCE with value of 0</summary>
        FENCE = 0,

        /// <summary>Constant BURIED with value of 1</summary>
        BURIED = 1,

        /// <summary>Constant NETWORK with value of 2</summary>
        NETWORK = 2,
    }

    /// <summary>
    /// eLiveType enumeration
    /// </summary>
    public enum eLiveType
    {

        /// <summary>Constant SPECTRAL with value of 0</summary>
        SPECTRAL = 0,

        /// <summary>Constant RAW with value of 1</summary>
        RAW = 1,

        /// <summary>Constant RAWDB with value of 2</summary>
        RAWDB = 2,

        /// <summary>Constant RAWREFL with value of 3</summary>
        RAWREFL = 3,

        /// <summary>Constant CONFIG with value of 4</summary>
        CONFIG = 4,

        /// <summary>Constant Status with value of 5</summary>
        Status = 5,
    }
}
