// Stand-in for TpaUBQ, the hardware licence key's query library (a device, not rebuilt here).
// There is no key on this machine: CheckHardwareKeyPresence always answers non-zero ("no key"),
// ReadHardwareKey reads nothing, and nothing can make it answer otherwise.
namespace TpaUBQ
{
    public interface IHWKeysQuery
    {
        int CheckHardwareKeyPresence(int nKey);
        object ReadHardwareKey(int nKey);
    }

    public interface HWKeysQuery : IHWKeysQuery
    {
    }

    public class HWKeysQueryClass : HWKeysQuery
    {
        public int CheckHardwareKeyPresence(int nKey)
        {
            return 1;
        }

        public object ReadHardwareKey(int nKey)
        {
            return null;
        }
    }
}
