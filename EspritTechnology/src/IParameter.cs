/*
 * Declares the COM view of one technology parameter: its VARIANT value and expression, display
 * text and colors, lock and visibility flags, code and type, grouping, and a ParamStruct copy of
 * its data. The runtime implements every accessor as a call into the COM object, so no state is
 * held on the .NET side and each read goes back to COM. Value is both DispId 0 and the
 * DefaultMember, so late-bound callers that use the object itself as a value reach it.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security;

    /// <summary>
    /// Calls through this dual interface bind by vtable position, so members and their accessors
    /// must keep this declaration order. Inserting or reordering one shifts every later call onto
    /// the wrong COM slot.
    /// </summary>
    [ComImport, Guid("BC3D30D9-F9A8-48E4-A413-3482D9C08677"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), DefaultMember("Value")]
    public interface IParameter
    {
        /// <summary>
        /// The value travels as a VARIANT, so numbers, strings and empty values all fit. The COM
        /// object decides which types it accepts, and a rejected set arrives as an exception raised
        /// from the failing HRESULT.
        /// </summary>
        [DispId(0)]
        object Value { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            // Each accessor repeats the DispId of its property. A getter and setter with different
            // IDs would no longer form one COM property.
            [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set; }
        [DispId(2)]
        bool Hidden { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        /// <summary>
        /// OLE_COLOR is carried as a plain 32-bit unsigned integer, so callers get no color type
        /// here and must convert the value themselves.
        /// </summary>
        [DispId(3), ComAliasName("stdole.OLE_COLOR")]
        uint Foreground { [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In, ComAliasName("stdole.OLE_COLOR")]
            set; }
        [ComAliasName("stdole.OLE_COLOR"), DispId(4)]
        uint Background { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
            [param: In, ComAliasName("stdole.OLE_COLOR")]
            set; }
        [DispId(5)]
        bool Locked { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        [DispId(6)]
        bool Modified { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        /// <summary>
        /// Reserved is both restricted and hidden, so type library browsers and scripting hosts
        /// that honor those flags do not expose it.
        /// </summary>
        [DispId(7)]
        bool Reserved { [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
            get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
            [param: In]
            set; }
        [DispId(8)]
        string Expression { [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set; }
        [DispId(9)]
        string Caption { [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set; }
        /// <summary>
        /// Name, ClCode, TechnologyCodeType, EditMode and HasUnit have only getters, so assigning
        /// any of them does not compile.
        /// </summary>
        [DispId(10)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get; }
        [DispId(11)]
        int ClCode { [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; }
        [DispId(12)]
        espTechnologyCodeType TechnologyCodeType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
            get; }
        [DispId(13)]
        espEditControlType EditMode { [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; }
        [DispId(14)]
        bool HasUnit { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
            get; }
        /// <summary>
        /// Source is settable, unlike the read-only type and edit-mode members above it.
        /// </summary>
        [DispId(0x10)]
        espTechItemSourceType Source { [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)]
            [param: In]
            set; }
        [DispId(0x11)]
        bool HasDigitizeButton { [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)]
            [param: In]
            set; }
        [DispId(0x12)]
        bool UserAdded { [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; }
        /// <summary>
        /// FireOnModify is hidden from browsers. It takes no arguments and returns nothing, so any
        /// effect it has happens on the COM side.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireOnModify();
        /// <summary>
        /// Flag is read-only and restricted. Its DispId 20 is written in decimal, unlike its
        /// neighbours 0x13 and 0x15, but the three values are consecutive.
        /// </summary>
        [DispId(20)]
        int Flag { [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
            get; }
        [DispId(0x15)]
        bool FromFile { [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        /// <summary>
        /// ValueNoEvent has only a setter, so it can be written but not read back; Value is the
        /// readable member. It carries its own DispId 0x16, separate from Value's 0.
        /// </summary>
        [DispId(0x16)]
        object ValueNoEvent { [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set; }
        [DispId(0x17)]
        bool LockValue { [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        [DispId(0x18)]
        string Group { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get; }
        [DispId(0x19)]
        string SubGroup { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get; }
        /// <summary>
        /// ParameterData passes the whole ParamStruct in one call using default struct marshaling,
        /// so its field layout has to match the COM record.
        /// </summary>
        [DispId(0x1a)]
        ParamStruct ParameterData { [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get; [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            set; }
        [DispId(0x1b)]
        bool InternalLocked { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)]
            get; }
        /// <summary>
        /// CopyDifferentFlag uses DispId 0x60020029, far outside the 0 to 0x1b range of the other
        /// members. Late-bound code that looks it up by number must use that exact value.
        /// </summary>
        [DispId(0x60020029)]
        bool CopyDifferentFlag { [DispId(0x60020029), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get; [DispId(0x60020029), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            set; }
    }
}
