/*
 * Declares COM-imported classes whose methods have no managed bodies: each call is handed by the
 * runtime to the underlying COM object, with arguments and results converted as the marshaling
 * attributes on each parameter specify. Creating one of these classes with new activates the COM
 * class named by its Guid attribute. A failing HRESULT from the COM side surfaces as an exception,
 * because no method opts out of that translation. The collection classes expose the standard
 * DISPID_NEWENUM enumerator (DispId -4), so foreach works over them. Paired get_ and set_ methods
 * that share a DispId are the two halves of one COM property.
 */
namespace Esprit
{
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("5653996D-3443-415B-88BB-35399F649B36"), System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.ComSourceInterfaces("Esprit._ISimulationEvents\0\0")]
    public partial class SimulationClass : Esprit.ISimulation, Esprit.Simulation, Esprit._ISimulationEvents_Event
    {

        /// <summary>
        /// Name crosses as a BSTR, Type as the enum's integer value, and both points as interface
        /// pointers. The result comes back as an interface pointer wrapped for managed use.
        /// ParentStock is an optional VARIANT: a C# caller may omit it, and the compiler then
        /// passes Type.Missing, not null. That marker reaches the COM side as a missing-argument
        /// VARIANT, so "not given" stays distinct from an explicit null, which arrives as an empty
        /// VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(49)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddBlock([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Point Point1, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Point Point2, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// OuterRadius and InnerRadius are both plain doubles passed by value and sit next to each
        /// other, so swapping them still compiles. For example, passing 5.0 and 10.0 sends 5.0 as
        /// the outer value. The same optional-VARIANT rule for ParentStock applies as in AddBlock.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(50)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddCylinder([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In] double OuterRadius, [System.Runtime.InteropServices.In] double InnerRadius, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Point Point1, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Point Point2, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// Profile travels as an IGraphicObject interface pointer, so the argument must implement
        /// that interface. TopZ comes before BottomZ, and both are doubles, so the compiler cannot
        /// catch the two being passed in the wrong order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(51)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddExtrusion([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.IGraphicObject Profile, [System.Runtime.InteropServices.In] double TopZ, [System.Runtime.InteropServices.In] double BottomZ, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// Takes two interface arguments, a profile and a Segment used as Centerline, plus the
        /// usual name, solid type and optional parent. The Segment must be a COM-backed object for
        /// the interface pointer to be usable on the other side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(52)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddRevolution([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.IGraphicObject Profile, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Segment Centerline, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// Part is typed object but marshaled as IDispatch, unlike ParentStock, which goes as a
        /// VARIANT. A COM object passes through as its dispatch interface. A managed object is
        /// wrapped in a COM-callable wrapper, which the runtime can only build if that object can
        /// be exposed to COM.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(53)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddSolidModel([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Part, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// Name and Path are both strings converted to BSTRs in declaration order, so swapping them
        /// compiles and sends the path as the name. A single Point follows, then the optional
        /// parent VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(54)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.SimulationSolid AddSTLModel([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] EspritConstants.espSimSolidType Type, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Point Point1, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParentStock);


        /// <summary>
        /// Steps crosses as a 32-bit integer by value. The call returns nothing, so any outcome is
        /// visible only through the object's later state or the events declared on the class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(56)]
        public virtual extern void Step([System.Runtime.InteropServices.In] int Steps);


        /// <summary>
        /// Takes no arguments and returns no value. Other than an exception on a failing HRESULT,
        /// the caller gets no direct signal from the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(57)]
        public virtual extern void Pause();


        /// <summary>
        /// Takes no arguments and returns no value. As with the other control calls, its effects
        /// are observable only on the COM object or through the class's events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(58)]
        public virtual extern void Play();


        /// <summary>
        /// Index is marshaled as a VARIANT, so its runtime type decides the VARIANT kind. A boxed
        /// int becomes VT_I4 and a string becomes VT_BSTR. Which of these the COM side accepts is
        /// not visible from this declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(59)]
        public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);


        /// <summary>
        /// Takes no arguments and returns no value. It shares the no-argument control pattern of
        /// Play and Pause.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(60)]
        public virtual extern void Stop();


        /// <summary>
        /// Ops is a VARIANT. A managed array passed here is wrapped as a SAFEARRAY inside that
        /// VARIANT; for example, an object[] becomes an array of VARIANTs, one per element, in the
        /// same order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(64)]
        public virtual extern void PlayMultiple([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Ops);


        /// <summary>
        /// The argument is marshaled as IDispatch. It must be a COM object or a managed object that
        /// can be exposed through a dispatch interface, or the conversion fails before the call is
        /// made.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(95)]
        public virtual extern void ExportMachineSetupToSimulation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Simulation);


        /// <summary>
        /// Same calling shape as ExportMachineSetupToSimulation: a single IDispatch argument and no
        /// return value, so any result lives in the object passed in or on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(96)]
        public virtual extern void ExportSimulationSolidsToSimulation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Simulation);


        /// <summary>
        /// Takes one IDispatch argument with no return value, matching the other Export methods in
        /// how its argument is converted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(97)]
        public virtual extern void ExportAllToolsToSimulation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Simulation);


        /// <summary>
        /// Both arguments are marshaled as IDispatch and are distinguished only by position.
        /// Because both parameters are typed object, swapping the simulation and the tool still
        /// compiles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(98)]
        public virtual extern void ExportToolToSimulation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Simulation, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Tool);


        /// <summary>
        /// Takes one IDispatch argument. No result is returned, so a caller cannot read back from
        /// this call whether anything was activated.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(99)]
        public virtual extern void ActivateCustomSimulation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Simulation);


        /// <summary>
        /// FileDirectory and FilePrefix are separate BSTRs, and Width and Height are 32-bit
        /// integers passed in that order. For example, (800, 600) sends 800 as Width. Format is
        /// sent as the enum's integer value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(103)]
        public virtual extern void GenerateImages([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileDirectory, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePrefix, [System.Runtime.InteropServices.In] EspritConstants.espImageFormatType Format, [System.Runtime.InteropServices.In] int Width, [System.Runtime.InteropServices.In] int Height);


        /// <summary>
        /// Type is passed as the integer value of the section-stock enum. A value cast from an
        /// arbitrary integer still compiles and is sent unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(104)]
        public virtual extern void SectionStock([System.Runtime.InteropServices.In] EspritConstants.espSimSectionStockType Type);


        /// <summary>
        /// Takes no arguments and returns no value. Any outcome of the dialog is not handed back
        /// through this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(105)]
        public virtual extern void ShowSlugRemovalDialog();


        /// <summary>
        /// Steps is a 32-bit integer by value, mirroring Step. The declaration puts no range on the
        /// value, so any check happens on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(110)]
        public virtual extern void StepBack([System.Runtime.InteropServices.In] int Steps);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.Guid("BC096B41-2F67-4758-804E-233871D98975"), System.Runtime.InteropServices.TypeLibType(((short)(2)))]
    public partial class SimulationSolidClass : Esprit.ISimulationSolid, Esprit.SimulationSolid
    {

        /// <summary>
        /// Binary is marshaled as a VARIANT_BOOL, the COM interop default for bool, so true crosses
        /// as -1 and false as 0. File is converted to a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(22)]
        public virtual extern void SaveToStlFile([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string File, [System.Runtime.InteropServices.In] bool Binary);


        /// <summary>
        /// Getter half of the Orientation property, sharing DispId 23 with set_Orientation.
        /// ESPPLANE is returned by value, so editing the returned copy changes nothing on the
        /// solid. The change only takes effect after the edited value is passed back through
        /// set_Orientation.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(23)]
        public virtual extern Esprit.ESPPLANE get_Orientation();


        /// <summary>
        /// Setter half of Orientation. It takes the plane by reference, so the caller must pass a
        /// variable rather than an expression. The usual sequence is read with get_Orientation,
        /// modify, then write here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(23)]
        public virtual extern void set_Orientation([System.Runtime.InteropServices.In] ref Esprit.ESPPLANE pVal);


        /// <summary>
        /// File crosses as a BSTR. No format flag is taken here, unlike SaveToStlFile.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(29)]
        public virtual extern void SaveToNativeFile([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string File);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("2235C319-B18E-4664-9E8C-2C4E1C30BC36"), System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.ClassInterface(((short)(0)))]
    public partial class SolidClass : Esprit.ISolid, Esprit.Solid
    {

        /// <summary>
        /// Hidden from type-library browsers. The array is marked Out, so the caller allocates it
        /// and the COM side writes into it. The marshaling metadata declares a constant size of 15
        /// doubles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743820), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);


        /// <summary>
        /// Counterpart of GetElement, sending a caller-filled array of doubles in one direction
        /// only. The same constant size of 15 is declared, so the array layout written by one
        /// method is the one read by the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743821), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);


        /// <summary>
        /// Takes no arguments and returns no value. Anything it triggers is delivered outside this
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(25)]
        public virtual extern void FireProgrammableEvent();


        /// <summary>
        /// The result is a SAFEARRAY of SOLID_INTERSECTION_ITEM records, converted to a
        /// System.Array whose elements are that struct type. Callers cast or iterate it to read
        /// each hit. Line is an interface from a separate geometry interop library and must be a
        /// COM-backed instance.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Esprit.SOLID_INTERSECTION_ITEM))]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(101)]
        public virtual extern System.Array LineIntersect([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine Line);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.Guid("F1580998-9AEA-4501-B54F-36598561C287"), System.Runtime.InteropServices.TypeLibType(((short)(2)))]
    public partial class SolidWorksFileClass : Esprit.ISolidWorksFile, Esprit.SolidWorksFile
    {

        /// <summary>
        /// The file path is passed on every call rather than stored on the object. Each query
        /// therefore names its file independently, and the count is returned as a 32-bit integer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(9)]
        public virtual extern int ConfigurationCount([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath);


        /// <summary>
        /// Takes the same path plus a configuration number. The returned BSTR becomes a managed
        /// string, and a null BSTR comes back as null rather than an empty string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ConfigurationName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, [System.Runtime.InteropServices.In] int ConfigNb);


        /// <summary>
        /// Same parameter pair as ConfigurationName, with the same BSTR-to-string conversion of the
        /// result. The number must follow whatever indexing the COM side uses, which
        /// ConfigurationCount alone does not reveal.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(11)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ConfigurationDescription([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, [System.Runtime.InteropServices.In] int ConfigNb);


        /// <summary>
        /// The result is a VARIANT_BOOL converted to bool. Any nonzero value reads as true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(12)]
        public virtual extern bool IsConfigurationDataAvailable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, [System.Runtime.InteropServices.In] int ConfigNb);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.Guid("6F6EB50A-F1A8-4BE8-A619-5AA984C85140"), System.Runtime.InteropServices.ClassInterface(((short)(0)))]
    public partial class SolidsClass : System.Collections.IEnumerable, Esprit.ISolids, Esprit.Solids
    {

        /// <summary>
        /// DispId -4 is the standard new-enumerator member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which is what lets foreach walk the collection. Items
        /// arrive as object and need a cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        public virtual extern System.Collections.IEnumerator GetEnumerator();


        /// <summary>
        /// Index is a VARIANT, so a boxed int or a string both marshal. The kinds the collection
        /// accepts are decided by the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);


        /// <summary>
        /// Getter of an indexed property keyed by an integer Tag. The IDispatch result arrives as
        /// object, so callers cast it to a known interface or use late binding.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(4)]
        public virtual extern object get_SolidEntity([System.Runtime.InteropServices.In] int Tag);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.Guid("8E7179C0-ABAD-4093-9F0F-A6BBC55753DC"), System.Runtime.InteropServices.TypeLibType(((short)(2)))]
    public partial class SpindleClass : Esprit.ISpindle, Esprit.Spindle
    {

        /// <summary>
        /// Returns an interface pointer wrapped for managed use. A null pointer from the COM side
        /// comes back as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(60)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.FeatureChain GetStartTurningProfile();


        /// <summary>
        /// Takes no arguments and hands back an interface wrapped for managed use, with the same
        /// null behavior as GetStartTurningProfile.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(61)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Esprit.CustomMachineAxis GetCustomMachineAxis();
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.Guid("275BFF17-0674-44EE-B335-98675F8CD71E")]
    public partial class SpindlesClass : System.Collections.IEnumerable, Esprit.ISpindles, Esprit.Spindles
    {

        /// <summary>
        /// Takes no arguments and returns the new item as a Spindle interface. No index or key is
        /// supplied by the caller.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        public virtual extern Esprit.Spindle Add();


        /// <summary>
        /// Index is a VARIANT, following the same conversion rules as the other Remove methods.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);


        /// <summary>
        /// Marked restricted, which hides it from scripting clients, yet C# foreach still uses it
        /// through the enumerator marshaler.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("C7AE7297-2389-4C40-B2DF-EDCD31DCE9CA"), System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.ClassInterface(((short)(0)))]
    public partial class StationsClass : System.Collections.IEnumerable, Esprit.IStations, Esprit.Stations
    {

        /// <summary>
        /// Takes no arguments and returns the created Station through its interface.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        public virtual extern Esprit.Station Add();


        /// <summary>
        /// Same VARIANT-typed Index as the other collections, so a number or a name both compile.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);


        /// <summary>
        /// Restricted standard enumerator; each item is yielded as object and needs casting to
        /// Station.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.Guid("B1574B5A-D410-4320-BFAE-FD3F96453AE6"), System.Runtime.InteropServices.TypeLibType(((short)(2)))]
    public partial class SteadyRestsClass : System.Collections.IEnumerable, Esprit.ISteadyRests, Esprit.SteadyRests
    {

        /// <summary>
        /// Takes no arguments and returns the new SteadyRest through its interface.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        public virtual extern Esprit.SteadyRest Add();


        /// <summary>
        /// Index is a VARIANT, converted from the boxed argument's runtime type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);


        /// <summary>
        /// Restricted DISPID_NEWENUM enumerator, turned into an IEnumerator so foreach works over
        /// steady rests.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("B8B37A49-0F90-4CCD-86DA-009349E3D32B"), System.Runtime.InteropServices.TypeLibType(((short)(2))), System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.ComSourceInterfaces("Esprit._IStockAutomationEvents\0\0")]
    public partial class StockAutomationClass : Esprit.IStockAutomation, Esprit.StockAutomation, Esprit._IStockAutomationEvents_Event
    {

        /// <summary>
        /// Operation goes as an interface pointer, and the state comes back as the enum's integer
        /// value. A value outside the declared enum members would still arrive unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2)]
        public virtual extern EspritConstants.espStockAutomationState GetState([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Operation Operation);


        /// <summary>
        /// Returns a bool and separately fills pSimFiles through an out parameter. A caller should
        /// test the bool before relying on the array, since the declaration does not show what the
        /// array holds on false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        public virtual extern bool GetSpindleStartStocks([System.Runtime.InteropServices.In] int spindleID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Operation Operation, out System.Array pSimFiles);


        /// <summary>
        /// Same shape as GetSpindleStartStocks: spindle id, operation, a bool result and an out
        /// array.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        public virtual extern bool GetSpindleEndStocks([System.Runtime.InteropServices.In] int spindleID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Esprit.Operation Operation, out System.Array pSimFiles);
    }


    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(((short)(0))), System.Runtime.InteropServices.Guid("54141E7F-58D8-492E-8A38-2A2565D97284"), System.Runtime.InteropServices.TypeLibType(((short)(2)))]
    public partial class SyncClass : Esprit.ISync, Esprit.Sync
    {

        /// <summary>
        /// Getter half of Nodes, sharing DispId 2 with set_Nodes. It converts a SAFEARRAY of
        /// ESPSYNCNODE records into a System.Array of that struct. Editing elements of the returned
        /// array changes only the managed copy.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Esprit.ESPSYNCNODE))]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(2)]
        public virtual extern System.Array get_Nodes();


        /// <summary>
        /// Setter half of Nodes. The marshaler builds a record SAFEARRAY typed as ESPSYNCNODE, so
        /// the array passed must hold that struct. The usual sequence is read with get_Nodes,
        /// modify, then write the whole array back here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(2)]
        public virtual extern void set_Nodes([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Esprit.ESPSYNCNODE))] ref System.Array pVal);
    }
}
