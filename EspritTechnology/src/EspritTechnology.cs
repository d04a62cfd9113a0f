namespace EspritTechnology
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // Left out of the build: ParamStruct and NameValuePair are built from the fuller copies in Interop.EspritTechnology.UTechnoAndParameters.cs.
#if DUPLICATE_LEFT_OUT
    /// <summary>
    /// Fields are marshaled in declaration order as a VT_RECORD, so their order and types must
    /// match the record that GetParameters returns and SetParameters takes. Reordering them or
    /// adding a field breaks that marshaling.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct ParamStruct
    {
        public string name;
        public object value;
    }

    /// <summary>
    /// Same layout rule as ParamStruct. This is the record type of the array that
    /// ITechnologyUtility.GetNameValuePair returns.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct NameValuePair
    {
        public string Name;
        public object Value;
    }
#endif

    /// <summary>
    /// A dual interface is called through its vtable as well as through IDispatch. Member order
    /// here therefore fixes the vtable slots, and each DispId must match the type library. Do not
    /// reorder, insert or remove members.
    /// </summary>
    [Guid("CD4C0B39-1EAB-4B28-9E17-A937DECE1934"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsDual), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public partial interface ITechnology : IEnumerable
    {
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Defaults([In] EspritConstants.espUnitType Unit);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearModified();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        bool AnyModified();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Open([In, MarshalAs(UnmanagedType.BStr)] string File);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([In, MarshalAs(UnmanagedType.BStr)] string File);
        /// <summary>
        /// WithEvents is passed straight through to the COM object. What it changes about event
        /// handling is decided there, not in this code.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyTo([In, MarshalAs(UnmanagedType.Interface)] ITechnology Destination, [In] bool WithEvents);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasClCode([In, MarshalAs(UnmanagedType.Struct)] object ClCode);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITechnology Duplicate();
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which lets a foreach loop walk the technology. The new
        /// modifier hides the inherited IEnumerable method so that this COM slot is the one used.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        stdole.IPictureDisp Icon([In] bool IsDirty, [In] int size);
        /// <summary>
        /// TypeLibFunc 0x40 is FHidden, so this member is hidden from type-library browsers but
        /// still callable. The same flag appears on the other combo-string members and on
        /// FireOnLoadTool.
        /// </summary>
        [DispId(0x13), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetComboStrings([In, MarshalAs(UnmanagedType.Struct)] object NameOrIndex1, [In] ref Array pBstrArray);
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40)]
        void AddComboString([In, MarshalAs(UnmanagedType.Struct)] object NameOrIndex1, [In, MarshalAs(UnmanagedType.BStr)] string Bstr);
        [TypeLibFunc((short) 0x40), DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireOnLoadTool([In] int ClCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40), DispId(0x18)]
        void RemoveComboString([In, MarshalAs(UnmanagedType.Struct)] object NameOrIndex1, [In, MarshalAs(UnmanagedType.BStr)] string Bstr);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        stdole.IPictureDisp GetPicture([In] EspritConstants.espTechnologyPictureType PicType);
        /// <summary>
        /// Each array element is a ParamStruct. The optional argument is a VARIANT, so a caller
        /// that omits it from C# passes Type.Missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ParamStruct))]
        Array GetParameters([In, Optional, MarshalAs(UnmanagedType.Struct)] object aVal);
        /// <summary>
        /// The array is passed by reference and uses the same ParamStruct record layout as
        /// GetParameters. The callee may therefore replace the array the caller sees.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1d)]
        void SetParameters([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ParamStruct))] ref Array ppParamStructArray);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(30)]
        void RemoveClCode([In, MarshalAs(UnmanagedType.Struct)] object ClCode);
        [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UpdateVersion();
        /// <summary>
        /// SaveToString pairs with OpenFromString. A string produced here is what OpenFromString
        /// expects.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveToString();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x21)]
        void OpenFromString([In, MarshalAs(UnmanagedType.BStr)] string ProcessString);
    }

    /// <summary>
    /// This is a dual interface with the same ordering and DispId constraints as ITechnology.
    /// Members must stay in vtable order even where DispIds skip values.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual), ComImport, Guid("32C8660C-E4B5-4FCF-92A8-1CBCA50B3641"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITechnologyUtility
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITechnology CreateTechnology([In] EspritConstants.espTechnologyType TechType, [In] EspritConstants.espUnitType Unit);
        /// <summary>
        /// hwnd is a 32-bit int, so the owner window handle is narrowed to int before the call. The
        /// optional VARIANT arguments top, left and ClCodeToOpen take Type.Missing when unused. The
        /// int return value is whatever the editor reports.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Edit([In, MarshalAs(UnmanagedType.Interface)] ITechnology Technology, [In] int hwnd, [In] EspritConstants.espTechEditType TechEditType, [In] bool DisableReadOnly, [In, Optional, MarshalAs(UnmanagedType.Struct)] object top, [In, MarshalAs(UnmanagedType.Struct), Optional] object left, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ClCodeToOpen);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        stdole.IPictureDisp Icon([In] EspritConstants.espTechnologyType TechType, [In] bool IsDirty, [In] int size);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Shutdown([In] int ResultCode);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireTechnologyDefaults([In, MarshalAs(UnmanagedType.IDispatch)] object pIDispatch);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        EspritConstants.espTechnologyType TechnologyTypeFromToolType([In] EspritConstants.espToolType ToolType);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        EspritConstants.espToolType ToolTypeFromTechnologyType([In] EspritConstants.espTechnologyType TechType);
        [DispId(9)]
        bool TechPageShowIcons { [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(10)]
        bool TechPageShowCustomTab { [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// The array must hold ITechnology objects, because it is marshaled as a SAFEARRAY of
        /// VT_DISPATCH. OpenProcess reads the file back into an array of the same element type.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveProcess([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))] ref Array Technology, [In, MarshalAs(UnmanagedType.BStr)] string File);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))]
        Array OpenProcess([In, MarshalAs(UnmanagedType.BStr)] string File);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsTool([In] EspritConstants.espTechnologyType TechType);
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RegisterContextMenus([In, MarshalAs(UnmanagedType.IDispatch)] object pMenus);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireTechnologyDefaultCaptions([In, MarshalAs(UnmanagedType.IDispatch)] object pIDispatch);
        /// <summary>
        /// ToolIDClCode is an int code that is passed through unchanged to the COM side.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsToolValid([In, MarshalAs(UnmanagedType.Interface)] ITechnology pToolTechnology, [MarshalAs(UnmanagedType.Interface), In] ITechnology pTechnology, [In] int ToolIDClCode);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        EspritConstants.espMachiningType TechnologyTypeToMachineType([In] EspritConstants.espTechnologyType eTechnologyType);
        /// <summary>
        /// bToRoot is a flag that is forwarded unchanged. How it affects the basic type returned is
        /// decided by the COM implementation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)]
        EspritConstants.espTechnologyType AllToBasicTechnologyType([In] EspritConstants.espTechnologyType eTechnologyType, [In] bool bToRoot);
        [DispId(20)]
        ITechnology CurrentEditTechnology { [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: MarshalAs(UnmanagedType.Interface)] [param: In] set; }
        /// <summary>
        /// ToolTechnology is an optional VARIANT. Pass Type.Missing to check only the tool type
        /// against the operation type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)]
        bool IsToolValidForOperation([In] EspritConstants.espTechnologyType TechType, [In] EspritConstants.espToolType ToolType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ToolTechnology);
        /// <summary>
        /// This is the string form of SaveProcess, and OpenProcessFromString reverses it. Both
        /// marshal the technology list as a SAFEARRAY of VT_DISPATCH.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveProcessToString([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))] ref Array Technology);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(ITechnology))]
        Array OpenProcessFromString([In, MarshalAs(UnmanagedType.BStr)] string ProcessString);
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(NameValuePair))]
        Array GetNameValuePair([In, MarshalAs(UnmanagedType.Interface)] ITechnology pTechnology, [In] int ClCode);
        /// <summary>
        /// This method and ComputeThreadStartDepthFromPassNumber take the same mode, total depth
        /// and minimum depth. One returns a pass count from a first-pass depth, the other returns a
        /// first-pass depth from a pass count.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int ComputeThreadPassNumberFromStartDepth([In] EspritConstants.espThreadDepthVariation ModeVal, [In] double TotalDepth, [In] double MinDeph, [In] double FirstDeph);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double ComputeThreadStartDepthFromPassNumber([In] EspritConstants.espThreadDepthVariation ModeVal, [In] double TotalDepth, [In] double MinDeph, [In] int NumberOfPasses);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double GetDrillChamferDepth([In, MarshalAs(UnmanagedType.Interface)] ITechnology pToolTechnology, [In] double Diameter);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsEnumeration([In] EspritConstants.espTechnologyCodeType codeType);
    }

    /// <summary>
    /// FHidden and FRestricted keep this interface out of scripting and browsing clients. It
    /// carries no InterfaceType attribute, so the runtime default for ComImport interfaces, dual,
    /// applies.
    /// </summary>
    [ComImport, Guid("01D66736-28B1-44A9-B649-BEA91628EABF"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FRestricted | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITechnologyUtilityFireEvent
    {
        /// <summary>
        /// Override and ResultCode are in/out. A handler reads the incoming values and may change
        /// them, and the caller sees what the handler writes back.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireOnEdit([In, MarshalAs(UnmanagedType.IDispatch)] object Technology, [In] EspritConstants.espTechEditType TechEditType, [In, Out] ref bool Override, [In, Out] ref int ResultCode);
    }
}
