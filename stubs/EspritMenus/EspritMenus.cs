// Stand-in for the host's type library EspritMenus (the host window's menu bar), which can't be
// had here. Only the types and members the add-in calls are declared, in the COM interop style;
// the host stand-in implements them.
namespace EspritMenus
{
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    /// <summary>
    /// The menus of the host's menu bar, found by caption.
    /// </summary>
    [ComImport, Guid("0732ADEC-E1FC-4515-BC85-AA702153AE42"), TypeLibType(4288), DefaultMember("Item")]
    public interface Menus
    {
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Menu Item([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }

    /// <summary>
    /// One menu: its items are indexed from 1.
    /// </summary>
    [ComImport, Guid("177458AC-4DFC-4AF3-AAD2-7C802082A52E"), TypeLibType(4288), DefaultMember("Item")]
    public interface Menu
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MenuItem Item([In, MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Appends an item: a separator (espMenuItemNone), or a command with its caption and the
        /// command id the host raises when it is picked.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MenuItem Add([In] espMenuItemType Type, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Caption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CommandId);

        /// <summary>
        /// Removes the item with that index or caption.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }

    [ComImport, Guid("EA5F4E40-FAB7-4C24-917B-9E699C02FBBB"), TypeLibType(4288)]
    public interface MenuItem
    {
        [DispId(1)]
        espMenuItemType Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
