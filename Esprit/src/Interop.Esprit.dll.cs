/*
 * Declares managed bindings for COM types of the Esprit server: one dual interface, Leader, and
 * several creatable coclasses whose methods have no managed body, so the runtime routes each call
 * to the COM object behind the instance. Constructing one of the *Class types has the runtime
 * create the COM object named by its Guid. Members are reached through the object's vtable or,
 * when late bound, through IDispatch by DispId. Strings cross as BSTR, object parameters as
 * VARIANT and arrays as SAFEARRAY or C-style pointers, while collection enumerators are wrapped so
 * foreach works and ComSourceInterfaces lets managed handlers attach to server events.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// FDual means callers can bind either through the vtable or through IDispatch, and
    /// FNonExtensible tells late-bound clients the dispatch member set is fixed. Because the
    /// interface is dual, the order of the members below sets their vtable slots, so reordering or
    /// inserting members misroutes early-bound calls.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("083C4E3B-EE69-470B-BE27-9DE9EBA7E002")]
    public interface Leader : IGraphicObject
    {
        /// <summary>
        /// DispIds must match the ids the server assigns; a wrong id breaks late-bound calls even
        /// when vtable calls still work.
        /// </summary>
        [DispId(11)]
        string TypeName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)] get; }
        /// <summary>
        /// FHidden only hides the member in type library browsers; it stays callable from managed
        /// code.
        /// </summary>
        [DispId(12)]
        uint Handle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12), TypeLibFunc(TypeLibFuncFlags.FHidden)] get; }
        [DispId(13)]
        string Key { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)] get; }
        [DispId(14)]
        Layer Layer { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)] get; [param: In, MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)] set; }
        /// <summary>
        /// ComAliasName records that the uint holds an OLE_COLOR, so the value is passed as a raw
        /// 32-bit color rather than a managed Color.
        /// </summary>
        [DispId(15), ComAliasName("stdole.OLE_COLOR")]
        uint Color { [return: ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)] get; [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)] set; }
        [DispId(0x10)]
        EspritConstants.espLineType LineType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)] [param: In] set; }
        /// <summary>
        /// Returned as an interface pointer, which the runtime wraps as a managed Document object.
        /// </summary>
        [DispId(0x11)]
        Document Document { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)] get; }
        [DispId(0x12)]
        EspritConstants.espGraphicObjectType GraphicObjectType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12)] get; }
        /// <summary>
        /// This DispId sits in a different numeric range from the small ids above, so it has to
        /// stay exactly as written for IDispatch lookups to find the member.
        /// </summary>
        [DispId(0x6002000B)]
        int Number { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000B), TypeLibFunc(TypeLibFuncFlags.FHidden)] get; }
        /// <summary>
        /// The array is marshaled as a C-style pointer to doubles and SizeConst gives 15 (0x0f)
        /// elements. With [Out], values written by the server are copied back into the caller's
        /// array.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000C)]
        void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        /// <summary>
        /// With [In] the array is only copied toward the server and changes the server makes are
        /// not copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000D), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        [DispId(0x13)]
        bool Grouped { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)] set; }
        [DispId(20)]
        EspritConstants.espLineWeight LineWeight { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)] set; }
        /// <summary>
        /// Typed as IDispatch, so the result comes back as a plain object that callers reach by
        /// late binding or by casting to a known interface.
        /// </summary>
        [DispId(0x15)]
        object CustomProperties { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)] get; }
        [DispId(0x16)]
        string GuiTypeName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)] get; }
        [DispId(0x17)]
        int GraphicsCollectionIndex { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x17)] get; }
        [DispId(0x18)]
        object ComGraphicObject { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x18)] get; }
        /// <summary>
        /// Takes no arguments and returns nothing, so any effect is seen only through the server or
        /// its events.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
        void FireProgrammableEvent();
    }
    
    /// <summary>
    /// ClassInterfaceType.None gives the class no generated class interface, so callers reach its
    /// members through the interfaces it lists. FCanCreate lets new create the COM object named by
    /// the Guid.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("69D98B41-CC83-4F69-8053-2D2F71C012FF"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class LeaderPointsClass : ILeaderPoints, LeaderPoints
    {
        /// <summary>
        /// The index is passed by value as a 32-bit int, and the server decides what counts as a
        /// valid index.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In] int vbIndex);
        /// <summary>
        /// The point is passed as an interface pointer, so the server receives a reference to the
        /// caller's COM point rather than a copy of its values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] Point Pnt);
    }
    
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("8B05D7C1-EA3A-4735-91B7-513A2B20F383"), ClassInterface(ClassInterfaceType.None), DefaultMember("data")]
    public partial class LineClass : ILine, Line, EspritGeometryBase.IComLine
    {
        /// <summary>
        /// Mirrors GetElement on Leader: 15 doubles are written back into the caller's array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x6002000C)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000D), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
        public virtual extern void FireProgrammableEvent();
        /// <summary>
        /// Takes another geometry object as input; what is copied from it is decided by the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        /// <summary>
        /// Returned through IDispatch, so the clone arrives as an untyped object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Clone();
        /// <summary>
        /// SpecialName marks get_/set_ methods as property accessors written as methods, so they
        /// surface as properties through an implemented interface rather than through this class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern EspritGeometryBase.geoElementType get_Type();
        /// <summary>
        /// Paired with get_EventsEnabled below; the two together form one read/write property.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_EventsEnabled([In] bool pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern bool get_EventsEnabled();
        /// <summary>
        /// Same 15-element pointer marshaling as GetElement, so both calls must be given arrays
        /// sized the same way.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=0x0f)] double[] Ele);
        /// <summary>
        /// Point and Vector are interface-typed accessors, so setting them hands the server a
        /// reference to the caller's object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern void set_Point([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint hVal);
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritGeometryBase.IComPoint get_Point();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Vector([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector hVal);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EspritGeometryBase.IComVector get_Vector();
        /// <summary>
        /// SizeConst is 6 here rather than 15, so the element 6 pair uses a shorter array than the
        /// element 15 pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement6([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=6)] double[] Ele);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElement6([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=6)] double[] Ele);
        /// <summary>
        /// Compares against any object exposing IComLine and returns the server's bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsCoincident([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pLine);
        /// <summary>
        /// Array marshals as a SAFEARRAY and ref passes it by reference, so the server may replace
        /// the array the caller holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetElements([In] ref Array Doubles);
        /// <summary>
        /// Returns a SAFEARRAY as a managed Array whose element type and length are set by the
        /// server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array GetElements();
    }
    
    /// <summary>
    /// IEnumerable is satisfied by the GetEnumerator below, so a foreach over Lines enumerates the
    /// server's collection directly.
    /// </summary>
    [ComImport, Guid("4C394467-4568-4730-8055-F2630CD70C2F"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class LinesClass : ILines, Lines, IEnumerable
    {
        /// <summary>
        /// Takes a point plus three doubles and returns the new Line as a managed interface
        /// wrapper.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Line Add([In, MarshalAs(UnmanagedType.Interface)] Point Point, [In] double Ux, [In] double Uy, [In] double Uz);
        /// <summary>
        /// The object is marshaled as a VARIANT, so the managed type the caller passes decides the
        /// variant type the server receives.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, the id late-bound clients use to ask for an enumerator.
        /// FRestricted hides it from scripting clients.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    [ComImport, Guid("9465BF78-9FBD-41D7-ACF3-CB10517E7F1E"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("Esprit._IMachineSetupEvents\0\0")]
    public partial class MillMachineSetupClass : IMillMachineSetup, MillMachineSetup, _IMachineSetupEvents_Event
    {
        /// <summary>
        /// The file name crosses as a BSTR, and the server handles any failure to write it, which
        /// surfaces as a COMException.
        /// </summary>
        [DispId(0x43), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Paired with Save above: it reads setup state from the named file and uses the same
        /// DispId scheme.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x44)]
        public virtual extern void Open([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }
    
    [ComImport, Guid("F27FBF8D-CBF1-4243-B65D-68747F2E1130"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("Esprit._INCCodeEvents\0\0"), ClassInterface(ClassInterfaceType.None)]
    public partial class NCCodeClass : INCCode, NCCode, _INCCodeEvents_Event
    {
        /// <summary>
        /// Operations crosses as a VARIANT, so a single object or an array can be passed, subject
        /// to what the server accepts.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Struct)] object Operations);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddAll();
        /// <summary>
        /// [Optional] lets callers omit PostOption, in which case a missing-value VARIANT is sent
        /// and the server applies its own default.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.BStr)] string MachineFormat, [In, MarshalAs(UnmanagedType.BStr)] string NCCodefileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PostOption);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ListCutterLocationFile();
        /// <summary>
        /// Returns a BSTR converted to a managed string. The NCOutput argument supplies the output
        /// settings for this one output.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CreateNCOutput([In, MarshalAs(UnmanagedType.Interface)] NCOutput ppNCOutput, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PostOption);
        /// <summary>
        /// Returns a SAFEARRAY as an Array whose contents are defined by the server.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array CreateNCOutputAll([In, Optional, MarshalAs(UnmanagedType.Struct)] object PostOption);
    }
    
    [ComImport, Guid("0BE145AA-66C0-4EB4-A76A-F8F36477923A"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class NCOutputsClass : INCOutputs, NCOutputs, IEnumerable
    {
        /// <summary>
        /// Hidden from type library browsers, but it can be called from managed code like Add
        /// below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1)]
        public virtual extern void AddNCOutput([In, MarshalAs(UnmanagedType.Interface)] NCOutput ppNCOutput);
        /// <summary>
        /// The index crosses as a VARIANT, so both its value and its managed type matter to the
        /// server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object vbIndex);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveAll();
        /// <summary>
        /// ref Array sends the file name list by reference as a SAFEARRAY. The three strings cross
        /// as BSTRs, and the created NCOutput is returned.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern NCOutput Add([In] ref Array PostProcessorFileNames, [In, MarshalAs(UnmanagedType.BStr)] string NCFolderName, [In, MarshalAs(UnmanagedType.BStr)] string NCFileName, [In, MarshalAs(UnmanagedType.BStr)] string NCFileExtension);
        /// <summary>
        /// Same DISPID_NEWENUM enumerator wrapping as in LinesClass.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    [ComImport, Guid("827D3000-1BFF-4078-B105-263067EEE70A"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class NCOutputClass : INCOutput, NCOutput
    {
        /// <summary>
        /// Takes one name as a BSTR, whereas NCOutputs.Add accepts a whole array of names at once.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AddPostProcessorFile([In, MarshalAs(UnmanagedType.BStr)] string postProcessorName);
        /// <summary>
        /// The index crosses as a VARIANT, just like the other Remove methods in this document.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void RemovePostProcessorFile([In, MarshalAs(UnmanagedType.Struct)] object vbIndex);
        /// <summary>
        /// Takes no arguments, so it clears whatever post-processor entries the server holds for
        /// this output.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void RemoveAllPostProcessors();
    }
}
