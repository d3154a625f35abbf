// Stands in for the SSubTimer6 type library (the VB6 window-subclassing component), which can't be had
// here: the interface vbalColumnTreeViewClass implements, with the members it declares.
namespace SSubTimer6
{
    public enum EMsgResponse { }

    public interface _ISubclass
    {
        EMsgResponse get_MsgResponse();
        void set_MsgResponse(EMsgResponse MsgResponse);
        int WindowProc(int hwnd, int iMsg, int wParam, int lParam);
    }
}
