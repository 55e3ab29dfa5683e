// Stand-ins for the foreign type libraries that the interop files name (VBA, VBRUN, SSubTimer6,
// ZenrorioComDatabase). No registry serves them and there is no COM here: each holds only the types
// the interop files use, so that the libraries build.
namespace VBA
{
    public interface ErrObject { }
}

namespace VBRUN
{
    public enum ScrollBarConstants { }

    public enum KeyCodeConstants { }
}

namespace SSubTimer6
{
    public enum EMsgResponse { }

    public interface _ISubclass
    {
        EMsgResponse MsgResponse { get; set; }

        int WindowProc(int hwnd, int iMsg, int wParam, int lParam);
    }
}

namespace ZenrorioComDatabase
{
    public interface xnConnection { }
}
