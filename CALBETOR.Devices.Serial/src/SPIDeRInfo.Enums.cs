/*
 * Classify a device by protection type, sensing fiber and distribution box, each taken from its
 * model string, and rate DSP support for optional features.
 */
using CALBETOR.Utilities.Units;

namespace CALBETOR.Devices.Serial
{
    public enum ProtectionTypes
    {
        Unknown,
        Perimeter,
        PDS,
    }

    public enum SensingFiberTypes
    {
        Unknown,
        MultiMode,
        SingleMode,
    }

    public enum DistributionBoxTypes
    {
        Unknown,
        DB32,
        FD508,
        FD504,
    }

    public enum FeatureSupport
    {
        Unknown,
        None,
        Partial,
        Full,
    }
}
