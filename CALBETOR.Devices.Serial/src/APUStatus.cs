/*
 * Holds one bias status, fixed at construction and read-only afterwards.
 */
namespace CALBETOR.Devices.Serial
{
    public class ApuStatus
    {
        public BiasStatuses BiasStatus { get; private set; }


        public ApuStatus(BiasStatuses biasStatus)
        {
            BiasStatus = biasStatus;
        }
    }
}
