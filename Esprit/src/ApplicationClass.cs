/*
 * Wraps the COM application object, which also raises the events listed in ComSourceInterfaces
 * through _IApplicationEvents_Event. Each extern call runs in the COM server that the class Guid
 * identifies. Each DispId names its member for late-bound callers using IDispatch.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId), ClassInterface(ClassInterfaceType.None), Guid("BAA0D110-9538-45C1-944F-DA8C275B4D8B"), ComSourceInterfaces("Esprit._IApplicationEvents\0\0"), ComImport]
    public partial class ApplicationClass : IDualApplication, Application, _IApplicationEvents_Event
    {
        /// <summary>
        /// The bool result comes back from COM as a VARIANT_BOOL and is converted to a managed
        /// bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(131)]
        public virtual extern bool OptionLicensed([In] int OptionNumber);
        /// <summary>
        /// FHidden keeps this member out of type-library browsers, but callers can still use it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(125), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool OptionIsValid([In] int OptionNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(103)]
        public virtual extern void Quit();
        /// <summary>
        /// TemplateFileName is Optional, so a C# caller may leave it out. The runtime then passes
        /// Type.Missing, which reaches COM as a "parameter not found" VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(122)]
        public virtual extern void New([In, Optional, MarshalAs(UnmanagedType.Struct)] object TemplateFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(121)]
        public virtual extern void RecalcLayout();
        /// <summary>
        /// FileName is marshalled as a BSTR. Val can be left out just like TemplateFileName in New.
        /// The opened Document comes back as an interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(107)]
        public virtual extern Document Open([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object Val);
        /// <summary>
        /// newVal is marshalled as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(130)]
        public virtual extern void EnableServerBusyDialog([In] bool newVal);
        /// <summary>
        /// Command crosses as a VARIANT, so it can hold any value a VARIANT can carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(115)]
        public virtual extern void RunCommand([In, MarshalAs(UnmanagedType.Struct)] object Command);
    }
}
