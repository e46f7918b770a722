namespace CALBETOR.SPIDeR.Common.Protocols.Generated
{
    /// <summary>
    /// Bits of the status word (bytes 72-73) of a spectral frame; see Spec2Data.
    /// </summary>
    [System.Flags]
    public enum SpectralStatus : ushort
    {
        Event1 = 1 << 0,
        Event2 = 1 << 1,
        Alarm1 = 1 << 4,
        Alarm2 = 1 << 5,
    }

    /// <summary>
    /// Indexes of a recording's spectral frames: the frame that carries the recorded zone.
    /// </summary>
    public enum SpectralDataIdx : short
    {
        Zone = 51,
    }

    /// <summary>
    /// Byte offsets in a spectral frame: the 0-based zone number (bytes 74-75).
    /// </summary>
    public enum SpectralZoneIdx
    {
        Displacement = 74,
    }
}
