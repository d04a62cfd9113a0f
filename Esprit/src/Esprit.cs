#pragma warning disable 1591

namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    [ComImport()]
    [Guid("69663F38-EE6F-409F-9540-30E15ACD8E0A")]
    [TypeLibType(((short)(0x1040)))]
    public partial interface IDualApplication
    {
        
        /// <summary>
        /// TypeLibType 0x1040 combines the dispatchable and dual flags, so each member has both a
        /// vtable slot and this DispId. For vtable calls, the declaration order decides which
        /// native slot runs, so reordering or inserting members changes which native method is
        /// invoked.
        /// </summary>
        [DispId(103)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Quit();
        
        /// <summary>
        /// FileName is sent as a BSTR. Val is an optional VARIANT that can be left out, in which
        /// case Type.Missing is sent. The result comes back as a typed Document interface pointer.
        /// </summary>
        [DispId(107)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Document Open([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string FileName, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Val);

        /// <summary>
        /// Command crosses as a VARIANT, so these declarations put no type constraint on it; which
        /// values are accepted is up to the COM side.
        /// </summary>
        [DispId(115)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RunCommand([MarshalAsAttribute(UnmanagedType.Struct)] [In()] object Command);

        [DispId(121)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RecalcLayout();

        /// <summary>
        /// TemplateFileName is an optional VARIANT rather than a string, so it can be omitted;
        /// unlike Open, nothing is returned.
        /// </summary>
        [DispId(122)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void New([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object TemplateFileName);

        /// <summary>
        /// TypeLibFunc 64 is the hidden flag, so type-library browsers don't list this method, but
        /// it stays callable. The bool result is converted from VARIANT_BOOL by the marshaler.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(125)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool OptionIsValid([In()] int OptionNumber);

        [DispId(130)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EnableServerBusyDialog([In()] bool newVal);

        /// <summary>
        /// Takes the same int OptionNumber as OptionIsValid, but it is a separate call with its own
        /// DispId; nothing here makes one result depend on the other.
        /// </summary>
        [DispId(131)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool OptionLicensed([In()] int OptionNumber);
    }

    [ComImport()]
    [Guid("E8F73F35-CA98-41CE-8EE7-570E9365EBF8")]
    [TypeLibType(((short)(0x1040)))]
    public partial interface IDualDocument
    {
        
        /// <summary>
        /// Like IDualApplication, this interface is dual and dispatchable. Its DispIds are not
        /// contiguous, so a member added for late binding needs the server's exact id, not the next
        /// free number.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save();

        /// <summary>
        /// Both arguments are optional VARIANTs, and either can be left out on its own.
        /// </summary>
        [DispId(101)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Refresh([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object RefreshType, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object RefreshHint);

        /// <summary>
        /// Vx, Vy and Vz are optional VARIANTs. The result is a typed Point that fits MoveP0 and
        /// IFeatureChains.Add directly.
        /// </summary>
        [DispId(122)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Point GetPoint([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Vx, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Vy, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Vz);

        /// <summary>
        /// All arguments are optional VARIANTs. This method takes four, as GetArc does, while
        /// GetCircle and GetSegment take two; what each position means is decided by the COM side.
        /// </summary>
        [DispId(123)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Line GetLine([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v1, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v2, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v3, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v4);

        [DispId(124)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Circle GetCircle([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v1, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v2);

        [DispId(125)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Segment GetSegment([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v1, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v2);

        [DispId(126)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.Arc GetArc([MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v1, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v2, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v3, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object v4);

        /// <summary>
        /// FileName is a required BSTR here, whereas Save takes no arguments.
        /// </summary>
        [DispId(136)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveAs([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string FileName);

        [DispId(137)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveCopyAs([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string FileName);

        [DispId(141)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteDuplicateElements();

        /// <summary>
        /// NewP0 is a typed Point interface rather than a VARIANT, so the compiler enforces the
        /// argument type.
        /// </summary>
        [DispId(142)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MoveP0([MarshalAsAttribute(UnmanagedType.Interface)] [In()] Esprit.Point NewP0);

        /// <summary>
        /// Prompt is a required BSTR and Type an optional VARIANT. The result is typed as
        /// IGraphicObject, the base of IFeature; casting it to IFeature performs a QueryInterface,
        /// which only succeeds if the object supports that interface.
        /// </summary>
        [DispId(143)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.IGraphicObject GetAnyElement([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string Prompt, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Type);

        [DispId(156)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrintFile();

        /// <summary>
        /// Has the same argument shape as Open, a BSTR name plus an optional VARIANT, but returns
        /// nothing.
        /// </summary>
        [DispId(157)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MergeFile([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string MergeFileName, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Val);

        /// <summary>
        /// pITool is marshaled as IDispatch, so the argument must be an object that exposes
        /// IDispatch to COM.
        /// </summary>
        [DispId(162)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ToolInUse([MarshalAsAttribute(UnmanagedType.IDispatch)] [In()] object pITool);

        [DispId(172)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FlushEvents();

        /// <summary>
        /// ItemNumber is passed in both directions: the caller's value goes in, and whatever the
        /// COM side writes is copied back into the variable after the call.
        /// </summary>
        [DispId(175)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.IGraphicObject GetAnyElementItem([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string Prompt, [In()] [Out()] ref int ItemNumber, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Type);

        [DispId(178)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenUndoTransaction();

        /// <summary>
        /// Nothing in these declarations ties this call to OpenUndoTransaction; any pairing depends
        /// on the order in which the caller makes the two calls.
        /// </summary>
        [DispId(179)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CloseUndoTransaction([In()] bool Commit);

        /// <summary>
        /// Unlike GetAnyElement, this returns a late-bound IDispatch object. It can also hand back
        /// a second object through ParentObject, a by-ref optional VARIANT that is written back
        /// after the call.
        /// </summary>
        [DispId(180)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
        object GetAnyElementObject([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string Prompt, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Type, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Out()] [Optional()] ref object ParentObject);

        /// <summary>
        /// ElementObject is passed as IDispatch, the same form GetAnyElementObject returns, so that
        /// result can be passed straight in.
        /// </summary>
        [DispId(181)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        System.Array Propagate([MarshalAsAttribute(UnmanagedType.IDispatch)] [In()] object ElementObject);

        /// <summary>
        /// CreateHolderProfile, CreateCutterProfile and CreateShankProfile share this shape: a
        /// ToolId BSTR in, and an IDispatch object out typed only as object. Callers need dynamic
        /// or a cast to reach its members.
        /// </summary>
        [DispId(183)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
        object CreateToolProfile([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string ToolId);

        [DispId(184)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
        object CreateHolderProfile([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string ToolId);

        /// <summary>
        /// Returns an int, and DisableDigitizeEvents takes an int named Cookie; this value is what
        /// a caller keeps in order to pass it there later.
        /// </summary>
        [DispId(186)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int EnableDigitizeEvents([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string Prompt, [MarshalAsAttribute(UnmanagedType.Struct)] [In()] [Optional()] object Type);

        [DispId(187)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisableDigitizeEvents([In()] int Cookie);

        /// <summary>
        /// pObjects is passed by reference, so the call may replace the caller's Array reference.
        /// The string result comes back as a BSTR.
        /// </summary>
        [DispId(190)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string EncodeTechnologyGeometry([In()] ref System.Array pObjects);

        /// <summary>
        /// Has the reverse shape of EncodeTechnologyGeometry: a BSTR in and a System.Array out.
        /// </summary>
        [DispId(191)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        System.Array DecodeTechnologyGeometry([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string Text);

        [DispId(192)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void InvalidateWindows();

        /// <summary>
        /// The attribute order differs from neighbouring members, but attribute order has no
        /// effect; TypeLibFunc 64 still hides the method.
        /// </summary>
        [DispId(194)]
        [TypeLibFunc(((short)(64)))]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetModifiedFlag([In()] bool newVal);

        /// <summary>
        /// Hidden by TypeLibFunc 64. The call assigns all three IDispatch out parameters, so
        /// callers must supply variables for them, or use discards if the values are not needed.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(197)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetToolSimulationSetup([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string ToolId, [MarshalAsAttribute(UnmanagedType.IDispatch)] out object OrientU, [MarshalAsAttribute(UnmanagedType.IDispatch)] out object OrientV, [MarshalAsAttribute(UnmanagedType.IDispatch)] out object LengthComp);

        /// <summary>
        /// This method and ResumeRedraw both take no arguments and return an int; these
        /// declarations give that int no further meaning.
        /// </summary>
        [DispId(199)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SuspendRedraw();

        [DispId(200)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int ResumeRedraw();

        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
        object CreateCutterProfile([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string ToolId);

        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
        object CreateShankProfile([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string ToolId);
    }

    /// <summary>
    /// TypeLibType 0x10C0 adds the non-extensible flag to the dispatchable and dual flags. With no
    /// InterfaceType attribute, the CLR default for a ComImport interface is dual.
    /// </summary>
    [ComImport()]
    [Guid("C8EB4EF7-F11B-43C3-B4BC-B11B8AB8EACC")]
    [TypeLibType(((short)(0x10C0)))]
    public interface IEDM_MachineSetup
    {
        
        /// <summary>
        /// Save and Open each take only a file-name BSTR and return nothing, so a failure shows up
        /// only as an exception.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string FileName);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Open([MarshalAsAttribute(UnmanagedType.BStr)] [In()] string FileName);
    }

    [ComImport()]
    [Guid("DB1BB12A-BBE5-46E7-9E4A-08C44954940D")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(((short)(0x10C0)))]
    public partial interface IFeature : IGraphicObject
    {
        
        /// <summary>
        /// Hidden by TypeLibFunc 64. Ele is marshaled as a C-style array of doubles with a declared
        /// constant size of 15. Because it is marked Out, the values the COM side writes are copied
        /// into the caller's array, so the caller allocates it beforehand.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(0x6002000C)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetElement([MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] [Out()] double[] Ele);

        /// <summary>
        /// Mirror of GetElement: the same 15-double layout goes in, and because it is marked In,
        /// nothing is copied back.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(0x6002000D)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetElement([MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] [In()] double[] Ele);

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireProgrammableEvent();
    }

    [ComImport()]
    [Guid("209B922B-0EB1-4E1F-9A38-F4272B49E752")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(((short)(0x10C0)))]
    public partial interface IFeatureChains : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Returns the new FeatureChain. StartingPoint is a typed Point interface, not a VARIANT.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.FeatureChain Add([MarshalAsAttribute(UnmanagedType.Interface)] [In()] Esprit.Point StartingPoint);

        /// <summary>
        /// Index is a VARIANT, so which forms it accepts is decided by the COM side.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([MarshalAsAttribute(UnmanagedType.Struct)] [In()] object Index);

        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, and TypeLibFunc 1 marks the method restricted. The custom
        /// marshaler wraps the returned IEnumVARIANT as an IEnumerator, which lets foreach walk the
        /// collection, and the new modifier makes this marshaled version hide
        /// IEnumerable.GetEnumerator.
        /// </summary>
        [TypeLibFunc(((short)(1)))]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Unlike Add, this method also takes an IGraphicObject between two Points; all three are
        /// typed interfaces passed in only.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Esprit.FeatureChain AutoAdd([MarshalAsAttribute(UnmanagedType.Interface)] [In()] Esprit.Point StartPoint, [MarshalAsAttribute(UnmanagedType.Interface)] [In()] Esprit.IGraphicObject pIGraphicObject, [MarshalAsAttribute(UnmanagedType.Interface)] [In()] Esprit.Point EndPoint);
    }
}
