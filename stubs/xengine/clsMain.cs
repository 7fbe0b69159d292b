// Stand-in for the second host's SDK COM classes XEngineLib.clsMain and SDK_XEngine.clsMain.
// 001 (SDK_PRO) only creates them as shared fields and calls nothing on them, so both are empty.
namespace XEngineLib
{
    public class clsMain { }
}

namespace SDK_XEngine
{
    public class clsMain { }
}
