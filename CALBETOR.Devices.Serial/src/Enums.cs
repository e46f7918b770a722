/*
 * Enumerates the bias status codes read from APU status replies, and the DAC channels whose
 * integer values go into DAC get and set commands.
 */
namespace CALBETOR.Devices.Serial
{
    public enum BiasStatuses
    {
        Unknown,
        Restart,
        Achieve,
        Steep,
        Lower,
        Raise,
    }

    public enum DACChannel
    {
        TECBias     = 0,
        LaserCurrent = 1,
        LaserVoltage = 2,
        DCOffset     = 3,

        // The rest are unknown DAC channels
        Unknown_4 = 4,
        Unknown_5 = 5,
        Unknown_6 = 6,
        Unknown_7 = 7,
    }
}
