/*
 * Declares the managed views of several COM types from the Esprit type library, so .NET code can
 * call into the host application. Every member is an extern marked InternalCall with
 * MethodCodeType.Runtime, so none has a managed body. The runtime sends each call to the COM
 * object behind the reference, matches the member by its DispId, and converts each argument and
 * return value as its MarshalAs attribute says. Notes is a dual, dispatchable graphic-object
 * interface whose Add and Remove manage Note items. The four coclasses cover operations, the
 * operation list (which also raises _IOperationEvents), the output window and a project-manager
 * tab. No state is kept on the managed side.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    
    /// <summary>
    /// The GUID is the interface ID the runtime passes to QueryInterface when a COM object is cast
    /// to Notes. If it does not match the type library, the cast fails with InvalidCastException.
    /// TypeLibType 4288 is the sum of the dual (64), nonextensible (128) and dispatchable (4096)
    /// flags.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("33011EB0-9362-438D-AB97-FE1593BE78FB")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    public interface Notes : IGraphicObject {
        
        /// <summary>
        /// DispId 11 matches the id the COM side uses for this property. The getter's DispId must
        /// stay equal to the property's, or late-bound callers and the interface disagree.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        string TypeName {
            // The returned BSTR is copied into a managed string, and the runtime frees the native
            // BSTR after the copy. A null BSTR comes back as null, not as an empty string.
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(11)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Handle is read-only and is carried as an unsigned 32-bit value without any conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        uint Handle {
            // TypeLibFunc 64 is the hidden flag. It only hides the member from type-library
            // browsers; the getter can still be called normally.
            [System.Runtime.InteropServices.DispIdAttribute(12)]
            [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Key is a read-only BSTR property, marshaled the same way as TypeName.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        string Key {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(13)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Layer has both a getter and a setter, and both move a raw interface pointer rather than
        /// an IDispatch. Assigning null passes a null pointer to the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        Layer Layer {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            // The setter argument is marked In only, so changes the COM side makes to the passed
            // object reference are not copied back.
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(14)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// ComAliasName tags the uint as an OLE_COLOR. The value crosses unchanged and is not
        /// converted to System.Drawing.Color. In OLE_COLOR's 0x00BBGGRR layout, pure red is
        /// 0x000000FF, which is 255.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        uint Color {
            // The alias attribute is repeated on the getter's return and on the setter's
            // parameter, so tools reading the type library see OLE_COLOR in both directions.
            [return: System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
            [System.Runtime.InteropServices.DispIdAttribute(15)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
            [System.Runtime.InteropServices.DispIdAttribute(15)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// The enum is marshaled as a signed 32-bit integer (I4). Casting an undefined integer to
        /// espLineType still passes, because the marshaler does not check that the value is a named
        /// member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        EspritConstants.espLineType LineType {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
            [System.Runtime.InteropServices.DispIdAttribute(16)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
            [System.Runtime.InteropServices.DispIdAttribute(16)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// Document is read-only and returns an interface pointer, which becomes a Document
        /// reference or null.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        Document Document {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(17)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// GraphicObjectType is a read-only enum, carried as I4 like LineType.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        EspritConstants.espGraphicObjectType GraphicObjectType {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
            [System.Runtime.InteropServices.DispIdAttribute(18)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Number is read-only and hidden (TypeLibFunc 64). Its DispId is a large
        /// type-library-assigned id, not one of the small sequential ids used by the other
        /// properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
        int Number {
            [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
            [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// The caller allocates the array, and the COM side fills it, so its values are read from
        /// the same array after the call. The marshaling declares a fixed count of 15 doubles, so
        /// pass an array with room for 15 elements.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// SetElement is the write counterpart of GetElement. It passes a caller-filled array of
        /// the same 15-double layout, marked In, so nothing is copied back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetElement([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Grouped crosses as a VARIANT_BOOL, where true is -1 and false is 0. The marshaler maps a
        /// managed true to -1, and any nonzero value coming back to true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        bool Grouped {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
            [System.Runtime.InteropServices.DispIdAttribute(19)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            // The setter uses the same VariantBool conversion, so assigning false sends 0.
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
            [System.Runtime.InteropServices.DispIdAttribute(19)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// LineWeight is an enum carried as I4 in both directions, with the same unchecked range as
        /// LineType.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        EspritConstants.espLineWeight LineWeight {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
            [System.Runtime.InteropServices.DispIdAttribute(20)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
            [System.Runtime.InteropServices.DispIdAttribute(20)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
        
        /// <summary>
        /// The object is marshaled from an IDispatch pointer. Callers must use late binding or cast
        /// it to a known interface to reach its members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        object CustomProperties {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispIdAttribute(21)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// GuiTypeName is a second read-only BSTR, separate from TypeName (DispId 11). The two ids
        /// differ, so each returns its own string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        string GuiTypeName {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(22)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// With no MarshalAs attribute, the int is passed as a plain 32-bit integer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        int GraphicsCollectionIndex {
            [System.Runtime.InteropServices.DispIdAttribute(23)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Like CustomProperties, this returns an IDispatch wrapped as object, so a typed interface
        /// is only available by casting.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        object ComGraphicObject {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [System.Runtime.InteropServices.DispIdAttribute(24)]
            [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// The method has no arguments and no return value. Because PreserveSig is not set, a
        /// failing HRESULT from the COM side is thrown as an exception instead of being returned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireProgrammableEvent();
        
        /// <summary>
        /// The index is passed by value as a 32-bit int. How it maps to an element, and what
        /// happens when it is out of range, is decided on the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([System.Runtime.InteropServices.In()] int vbIndex);
        
        /// <summary>
        /// Add takes no arguments and returns the new item as a Note interface pointer, so
        /// properties are set on the returned object after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        Note Add();
    }
    
    [System.Runtime.InteropServices.GuidAttribute("AD25C29D-A336-46E0-B503-0C236BAE9A90")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public partial class OperationClass : IOperation, Operation, System.Collections.IEnumerable {
        
        // Methods
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElement([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// On a ComImport class, each public virtual extern is bound by the runtime to the COM
        /// object created from the class GUID. ClassInterface(None) means no extra class interface
        /// is generated, so calls go through the implemented interfaces. This SetElement uses the
        /// same 15-double layout as the one on Notes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetElement([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// DispId 25 is the same id Notes uses for FireProgrammableEvent, so late-bound callers
        /// reach both with one id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FireProgrammableEvent();
        
        /// <summary>
        /// The child is passed as a raw Operation interface pointer marked In, so the caller keeps
        /// its own reference after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] Operation ChildpOperation);
        
        /// <summary>
        /// Unlike Operations.Remove, which takes a VARIANT, this Remove accepts only a 32-bit
        /// integer index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([System.Runtime.InteropServices.In()] int Index);
        
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, and TypeLibFunc 1 marks it restricted.
        /// EnumeratorToEnumVariantMarshaler wraps the returned IEnumVARIANT as an IEnumerator, so
        /// foreach works over the object. Each item arrives as object and needs a cast.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(1)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Rebuild takes no arguments and returns nothing. All its work happens in the COM object,
        /// and failures arrive as exceptions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Rebuild();
        
        /// <summary>
        /// With no MarshalAs on the return, the RotaryAngleSolutions result is marshaled as the
        /// interface type named in the signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern RotaryAngleSolutions GetRotaryAngleSolutions();
        
        /// <summary>
        /// Reexecute is hidden from browsers (TypeLibFunc 64) but is called like any other member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(99)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reexecute();
        
        /// <summary>
        /// MakeDirty only sends a call. Nothing on the managed side records the dirty state, so
        /// reading it back must also go through the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MakeDirty();
        
        /// <summary>
        /// Each file name comes back as its own BSTR and is copied into a managed string. Either
        /// may be null if the COM side returns a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetEDMSimulationFile([System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.BStr)] out string pFileName1, [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.BStr)] out string pFileName2);
        
        /// <summary>
        /// The enum result is read as a 32-bit integer. Compare it with the named espGuiReturnVal
        /// members rather than with literal numbers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(112)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritConstants.espGuiReturnVal EditTechnology();
        
        /// <summary>
        /// The FeatureChain is returned as an interface pointer, so a null pointer from the COM
        /// side becomes a null reference to check before use.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(113)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern FeatureChain GetStartTurningProfile();
        
        /// <summary>
        /// GetEndTurningProfile has the same marshaling as GetStartTurningProfile, with its own
        /// DispId (114 instead of 113).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(114)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern FeatureChain GetEndTurningProfile();
        
        /// <summary>
        /// Axis is marshaled as a VARIANT (UnmanagedType.Struct), so any object, number or string
        /// can be passed and the COM side decides how to read it. Mode and Position go in by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(116)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FixCollinearAxis([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis, [System.Runtime.InteropServices.In()] EspritConstants.espCollinearAxisMode Mode, [System.Runtime.InteropServices.In()] double Position);
        
        /// <summary>
        /// CollinearAxisMode takes the same kind of VARIANT axis argument as FixCollinearAxis and
        /// returns the mode as an I4 enum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(117)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern EspritConstants.espCollinearAxisMode CollinearAxisMode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis);
        
        /// <summary>
        /// CollinearAxisPosition takes the same VARIANT axis argument and returns a double.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(118)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double CollinearAxisPosition([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis);
        
        /// <summary>
        /// Index is a plain 32-bit int. FixedCollinearAxisCount is the member in this class that
        /// reports how many fixed axes the COM side holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(119)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern CustomMachineAxis FixedCollinearAxis([System.Runtime.InteropServices.In()] int Index);
        
        /// <summary>
        /// Technology is passed as IDispatch, so any object that exposes IDispatch marshals.
        /// ToolPathIndex is a plain int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(121)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InsertTechnology([System.Runtime.InteropServices.In()] int ToolPathIndex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.IDispatch)] object Technology);
        
        /// <summary>
        /// SpecialName together with the get_ prefix makes this the getter of a parameterized COM
        /// property. C# cannot index it as a property, so it is called as a method with the index.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.InteropServices.DispIdAttribute(123)]
        [SpecialName]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object get_InsertTechnologyItem([System.Runtime.InteropServices.In()] int InsertTechnologyIndex);
        
        /// <summary>
        /// The index argument has the same name and type as in get_InsertTechnologyItem, so both
        /// address items the same way.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(124)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveInsertTechnology([System.Runtime.InteropServices.In()] int InsertTechnologyIndex);
        
        /// <summary>
        /// PartialRebuild takes no arguments, like Rebuild, but has its own DispId (126 instead of
        /// 98).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(126)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PartialRebuild();
        
        /// <summary>
        /// FixedCollinearAxisCount returns a plain int that can serve as the bound when calling
        /// FixedCollinearAxis(Index).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(127)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FixedCollinearAxisCount();
        
        /// <summary>
        /// The out array is a SAFEARRAY converted to System.Array, and the method's result is a
        /// VARIANT_BOOL mapped to bool. Read the array only after checking the returned flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(128)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        public virtual extern bool GetStartStock(out System.Array pStartStockSimFiles);
        
        /// <summary>
        /// GetEndStock mirrors GetStartStock, with the same out SAFEARRAY and VARIANT_BOOL result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(129)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetEndStock(out System.Array pEndStockSimFiles);
        
        /// <summary>
        /// The returned SAFEARRAY becomes a System.Array whose element type is only known at run
        /// time, so elements are read as object and cast.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(131)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Array GetRotaryAxes();
        
        /// <summary>
        /// The Axis VARIANT works as in the collinear-axis methods, and the bool comes back from a
        /// VARIANT_BOOL (-1 or 0).
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
        [System.Runtime.InteropServices.DispIdAttribute(132)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetRotaryAxisFixed([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis);
        
        /// <summary>
        /// GetRotaryAxisPosition is the read side of SetRotaryAxisPosition and takes the same
        /// VARIANT axis argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(133)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double GetRotaryAxisPosition([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis);
        
        /// <summary>
        /// The axis goes in as a VARIANT and the position as a double, both In only, and nothing is
        /// returned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(134)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetRotaryAxisPosition([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis, [System.Runtime.InteropServices.In()] double Pos);
        
        /// <summary>
        /// Both axes come back through out interface pointers, so either may be null if the COM
        /// side returns none.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(135)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetRotaryMotionAxes([System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)] out CustomMachineAxis pAxis1, [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)] out CustomMachineAxis pAxis2);
        
        /// <summary>
        /// The setter takes the two axes as VARIANTs, while GetRotaryMotionAxes returns typed
        /// CustomMachineAxis references.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(136)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetRotaryMotionAxes([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Axis2);
        
        /// <summary>
        /// GetLinearAxes returns a run-time-typed System.Array like GetRotaryAxes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(137)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Array GetLinearAxes();
    }
    
    [System.Runtime.InteropServices.GuidAttribute("B050A60D-E1C7-4060-8F1B-C54EB810B68F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("Esprit._IOperationEvents\0\0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public partial class OperationsClass : IOperations, Operations, _IOperationEvents_Event, System.Collections.IEnumerable {
        
        // Methods
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Operation Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pITechnology, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Interface)] [Optional()] [DefaultParameterValue(null)] IGraphicObject pIFeature, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object vOptArg);
        
        /// <summary>
        /// Index is a VARIANT, so an integer or any other value the COM side accepts can be passed.
        /// This differs from OperationClass.Remove, which takes only an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// This is the same DISPID_NEWENUM enumerator pattern as in OperationClass, so foreach over
        /// the list yields items typed as object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(1)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Ops is a SAFEARRAY passed by reference. Position is a 32-bit int, and InsertBefore is
        /// sent as a VARIANT_BOOL (-1 for true, 0 for false).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reorder([System.Runtime.InteropServices.In()] ref System.Array Ops, [System.Runtime.InteropServices.In()] int Position, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.VariantBool)] bool InsertBefore);
        
        /// <summary>
        /// RebuildAllDirty takes no arguments. Which operations count as dirty is decided entirely
        /// on the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RebuildAllDirty();
        
        /// <summary>
        /// MakeAllDirty, like MakeDirty on a single operation, only sends a call and keeps no
        /// managed state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MakeAllDirty();
        
        /// <summary>
        /// This is a hidden, parameterized property getter (SpecialName). The file name goes in as
        /// a BSTR and the result comes back as a double.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((System.Int16)(64)))]
        [SpecialName]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern double get_TotalCycleTimeLog([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Each element of Features must be marshalable as IDispatch (VT_DISPATCH, typed
        /// IGraphicObject). The array is passed by reference, and the created results come back as
        /// a System.Array.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Array AddByArray([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.IDispatch)] object Technology, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType=typeof(IGraphicObject))] ref System.Array Features);
        
        /// <summary>
        /// AddByGroup takes only the technology as IDispatch and returns a run-time-typed
        /// System.Array.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern System.Array AddByGroup([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Technology);
        
        /// <summary>
        /// StartFeature is optional. When it is omitted from C#, Type.Missing is sent as the
        /// VARIANT. The other arguments follow Reorder, plus the sort type and strategy enums
        /// carried as I4.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ReorderEdm([System.Runtime.InteropServices.In()] ref System.Array Ops, [System.Runtime.InteropServices.In()] EspritConstants.espSortType SortType, [System.Runtime.InteropServices.In()] EspritConstants.espReorderEdmStrategy Strategy, [System.Runtime.InteropServices.In()] int Position, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.VariantBool)] bool InsertBefore, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object StartFeature);
    }
    
    /// <summary>
    /// This class is not partial. Its GUID is the class ID, so constructing it creates the COM
    /// object through CoCreateInstance. TypeLibType 2 is the can-create flag.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("70079BA1-D41D-4A68-B02B-0844884B8506")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class OutputWindowClass : IOutputWindow, OutputWindow {
        
        // Methods
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Move([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object Left, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object Top, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object Width, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.Struct)] [Optional()] object Height);
        
        /// <summary>
        /// DockLocation is an enum carried as a 32-bit integer and is not range-checked on the
        /// managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Dock([System.Runtime.InteropServices.In()] EspritConstants.espToolBarPosition DockLocation);
        
        /// <summary>
        /// Top comes before Left here, which is the reverse of Move's Left, Top order, so swapping
        /// the arguments places the window wrongly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Float([System.Runtime.InteropServices.In()] int Top, [System.Runtime.InteropServices.In()] int Left);
        
        /// <summary>
        /// Clear takes no arguments and returns nothing, and errors come back as exceptions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        
        /// <summary>
        /// The text goes in as a BSTR copied from the managed string. A null string is sent as a
        /// null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Text([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.BStr)] string OutputText);
    }
    
    [System.Runtime.InteropServices.GuidAttribute("787FFFF7-019A-4998-9597-777599E184EF")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(((short)(0)))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public partial class PMTabClass : IPMTab, PMTab {
        
        // Methods
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetIcon([System.Runtime.InteropServices.In()] int Icon);
    }
}
