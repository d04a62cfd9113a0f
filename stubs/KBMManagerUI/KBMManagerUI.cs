// Stand-in for the host's tool-library dialog library (namespace Esprit.KBMManagerUI), which
// can't be had here. Only the type and member the add-in calls are declared, in the COM interop
// style. The add-in creates UIManager with New, so the host stand-in registers a factory for
// UIManagerClass.
namespace Esprit.KBMManagerUI
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AAB52CF2-010D-4DCC-BDA7-F1DA8D958501"), TypeLibType(4288)]
    public interface IUIManager
    {
        /// <summary>
        /// Shows the tool library and returns the tool technology the user picked, or null.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetDBTool();
    }

    [ComImport, Guid("AAB52CF2-010D-4DCC-BDA7-F1DA8D958501"), CoClass(typeof(UIManagerClass))]
    public interface UIManager : IUIManager
    {
    }

    [ComImport, Guid("F5B35372-518D-4BAB-98BE-9206126F7929"), ClassInterface(ClassInterfaceType.None), TypeLibType(2)]
    public class UIManagerClass : IUIManager, UIManager
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object GetDBTool();
    }
}
