/*
 * Wraps the host's window collection as a COM object. Add takes a name and returns a Window.
 * Remove takes its key as a VARIANT, and Arrange applies an espWindowArrangement style.
 * GetEnumerator lets foreach walk the windows. The runtime forwards every call, and nothing is
 * stored on the managed side.
 */
namespace Esprit
{
    using EspritConstants;
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    [Guid("7D79700B-1452-4216-9E3A-6FB72F6016F7")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WindowsClass : IWindows,
                                Windows,
                                IEnumerable
    {

        #region Methods (4) 

        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Window Add([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Arrange([In] espWindowArrangement ArrangeStyle);

        /// <summary>
        /// Dispatch id -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the native
        /// IEnumVARIANT as an IEnumerator. FRestricted hides it from scripting callers, while
        /// foreach in C# still works through IEnumerable.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        #endregion Methods 

    }
}
