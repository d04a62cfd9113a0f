/*
 * Declares managed views of COM interfaces: a selection set that holds graphic items and applies
 * one edit (transform, attribute change, offset, approximation) to all of them in a single call, a
 * collection of named selection sets, a simulation controller that builds solids and drives
 * playback, and a simulation solid that can be saved or reoriented. Every call is forwarded by the
 * runtime to the COM object, and each parameter's MarshalAs attribute converts it to a VARIANT,
 * BSTR, IDispatch or interface pointer. Members bind by vtable slot and DispId, so their order and
 * IDs must stay as the type library defines them.
 */
namespace Esprit
{
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;

    

    [ComImport, Guid("DE29E857-A27A-40F9-9961-B094A31C03DF"), TypeLibType(4288)]
    public partial interface ISelectionSet : IGroup, IEnumerable
    {
        /// <summary>
        /// Item is marshalled as a VARIANT, so any value or COM object can be passed. When the
        /// optional DigitizeInformation is omitted from C#, Type.Missing is sent in its place.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In, MarshalAs(UnmanagedType.Struct)] object Item, [Optional, In, MarshalAs(UnmanagedType.Struct)] object DigitizeInformation);
        /// <summary>
        /// The index is sent as a VARIANT, so the caller's value reaches the server without any
        /// conversion in managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object vIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void Clear();
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void DeleteAll();
        /// <summary>
        /// Unlike Add, IndexOf and Contains marshal Item as IDispatch, so the argument must be an
        /// object that can be exposed through IDispatch, not a plain value.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        int IndexOf([In, MarshalAs(UnmanagedType.IDispatch)] object Item);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        bool Contains([In, MarshalAs(UnmanagedType.IDispatch)] object Item);
        /// <summary>
        /// DispId -4 is the standard COM enumerator ID. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which is what lets foreach work over the IEnumerable
        /// base. The marshaler's assembly is pinned by full name and version.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
        IEnumerator GetEnumerator();
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAll();
        /// <summary>
        /// The MASK128 struct is filled by the callee through an out pointer and copied into the
        /// caller's variable.
        /// </summary>
        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40)]
        void DigitizeMASK128(out EspritGraphicsIO.MASK128 pVal);
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40)]
        void FireOnAbort();
        /// <summary>
        /// Translate and Rotate take an optional copy count as a VARIANT. Omitting it sends
        /// Type.Missing, and the server decides what the default means.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        void Translate([In] double X, [In] double Y, [In] double Z, [Optional, In, MarshalAs(UnmanagedType.Struct)] object NumberOfCopies);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        void Rotate([In, MarshalAs(UnmanagedType.Interface)] IGraphicObject AroundObj, [In] double Angle, [Optional, In, MarshalAs(UnmanagedType.Struct)] object NumberOfCopies);
        /// <summary>
        /// For Symmetry, Mirror, WorkCoordinate, Offset and Reverse, CreateCopy is an optional
        /// VARIANT. Mirror takes a Plane where Symmetry takes any IGraphicObject.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        void Symmetry([In, MarshalAs(UnmanagedType.Interface)] IGraphicObject ThruObj, [In] bool SameFeatureDirection, [Optional, In, MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        /// <summary>
        /// Here CreateCopy has no Optional attribute, so C# callers must always supply it, for
        /// example a bool or Type.Missing. ScaleByAxis, the Project and Change methods have the
        /// same requirement.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        void ScaleUniform([MarshalAs(UnmanagedType.Interface)] IGraphicObject CenterPoint, double Factor, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        void ScaleByAxis([MarshalAs(UnmanagedType.Interface)] IGraphicObject CenterPoint, double XFactor, double YFactor, double ZFactor, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        void Mirror([MarshalAs(UnmanagedType.Interface)] Plane MirrorPlane, [In] bool SameFeatureDirection, [Optional, In, MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        void ProjectVertical([In, MarshalAs(UnmanagedType.Interface)] Plane ProjectionPlane, [In, MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
        void ProjectNormal([MarshalAs(UnmanagedType.Interface)] Plane ProjectionPlane, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        /// <summary>
        /// The colour crosses as a 32-bit unsigned value. ComAliasName only records the original
        /// stdole.OLE_COLOR type name and does not change marshalling.
        /// </summary>
        [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)]
        void ChangeColor([In, ComAliasName("stdole.OLE_COLOR")] uint Color, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        /// <summary>
        /// Enum parameters such as espLineType and espLineWeight are passed as their underlying
        /// integer values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        void ChangeLineType(EspritConstants.espLineType LineType, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)]
        void ChangeLayer([MarshalAs(UnmanagedType.Interface)] Layer Layer, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)]
        void ChangeLineWeight(EspritConstants.espLineWeight LineWeight, [MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)]
        void Extrude([In] double X, [In] double Y, [In] double Z);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        void Reverse([MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        /// <summary>
        /// All six arguments are required. The three bools choose which outputs to produce, and
        /// Tolerance and MinimumFaceAngle are passed through unchanged.
        /// </summary>
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
        void Smash([In] bool CreateWireFrame, [In] bool CreateSurfaces, [In] bool CreateSTL, [In] EspritConstants.espWireFrameElementType Wireframe, [In] double Tolerance, [In] double MinimumFaceAngle);
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall)]
        void Offset([In] double Distance, [In] EspritConstants.espOffsetSide Side, [In] bool ToolBlend, [In] EspritConstants.espLookAheadMode LookAhead, [Optional, In, MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)]
        void RestMaterial([In] double RoughCutterDiameter, [In] double FinishCutterDiameter, [In] EspritConstants.espOffsetSide Side);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        void OptimizeCurve([In] double Tolerance, [In] double Degree);
        [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)]
        void OptimizeSurface([In] double Tolerance, [In] double UDegree, [In] double VDegree);
        /// <summary>
        /// MinSegLength lacks the In attribute, but a by-value double is passed in only, just like
        /// its neighbours.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2c)]
        void CurveApproximation([In] EspritConstants.espCurveApproximationType Type, [In] double Tolerance, [In] double MaxRadius, [In] double MinRadius, double MinSegLength, [In] double MinArcLength);
        /// <summary>
        /// The parameter order here is pIPlane, Mode, vNumberOfCopies, with the copy count last and
        /// optional as in Translate.
        /// </summary>
        [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)]
        void AlignPlane([In, MarshalAs(UnmanagedType.Interface)] Plane pIPlane, [In] EspritConstants.espAlignPlaneMode Mode, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vNumberOfCopies);
        /// <summary>
        /// The method name and its parameter type are both WorkCoordinate. Inside the interface,
        /// the parameter type still resolves to the WorkCoordinate type.
        /// </summary>
        [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)]
        void WorkCoordinate([In, MarshalAs(UnmanagedType.Interface)] WorkCoordinate Destination, [Optional, In, MarshalAs(UnmanagedType.Struct)] object CreateCopy);
        [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)]
        void WorkCoordinateAll();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x30)]
        void Delete();
    }

    [ComImport, Guid("1055CDA8-5BFD-40DB-A7BA-6AD82A8CEABF"), TypeLibType(4288)]
    public partial interface ISelectionSets : IEnumerable
    {
        /// <summary>
        /// Name is sent as a BSTR, and the new set comes back as a SelectionSet interface pointer
        /// wrapped in a runtime-callable wrapper.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        SelectionSet Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Remove uses DispId 3, whereas the selection set's own Remove uses 2. The IDs are per
        /// interface and must not be copied from one interface to another.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// This is the same enumerator bridge as on ISelectionSet, so a foreach over the collection
        /// yields each set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
    [ComImport]
    [TypeLibType(4288), Guid("409FD9E5-9807-4826-934D-8A668A359468")]
    public partial interface ISimulation
    {
        /// <summary>
        /// The name is sent as a BSTR and both corner points as interface pointers. ParentStock is
        /// an optional VARIANT that is omitted through Type.Missing.
        /// </summary>
        [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SimulationSolid AddBlock([MarshalAs(UnmanagedType.BStr), In] string Name, [In] EspritConstants.espSimSolidType Type, [MarshalAs(UnmanagedType.Interface), In] Point Point1, [In, MarshalAs(UnmanagedType.Interface)] Point Point2, [MarshalAs(UnmanagedType.Struct), Optional, In] object ParentStock);
        /// <summary>
        /// OuterRadius and InnerRadius are raw doubles, and Point1 and Point2 are passed as
        /// interfaces in the same way as in AddBlock.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        SimulationSolid AddCylinder([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] EspritConstants.espSimSolidType Type, [In] double OuterRadius, [In] double InnerRadius, [MarshalAs(UnmanagedType.Interface), In] Point Point1, [MarshalAs(UnmanagedType.Interface), In] Point Point2, [Optional, MarshalAs(UnmanagedType.Struct), In] object ParentStock);
        /// <summary>
        /// TopZ and BottomZ go across unchanged with the profile object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SimulationSolid AddExtrusion([MarshalAs(UnmanagedType.BStr), In] string Name, [In] EspritConstants.espSimSolidType Type, [MarshalAs(UnmanagedType.Interface), In] IGraphicObject Profile, [In] double TopZ, [In] double BottomZ, [MarshalAs(UnmanagedType.Struct), Optional, In] object ParentStock);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x34)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SimulationSolid AddRevolution([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] EspritConstants.espSimSolidType Type, [In, MarshalAs(UnmanagedType.Interface)] IGraphicObject Profile, [In, MarshalAs(UnmanagedType.Interface)] Segment Centerline, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ParentStock);
        /// <summary>
        /// Part is marshalled as IDispatch, so any late-bound COM object can be supplied.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35)]
        SimulationSolid AddSolidModel([MarshalAs(UnmanagedType.BStr), In] string Name, [In] EspritConstants.espSimSolidType Type, [In, MarshalAs(UnmanagedType.IDispatch)] object Part, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ParentStock);
        /// <summary>
        /// Path is a BSTR file path, and Point1 is passed with it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SimulationSolid AddSTLModel([MarshalAs(UnmanagedType.BStr), In] string Name, [In] EspritConstants.espSimSolidType Type, [MarshalAs(UnmanagedType.BStr), In] string Path, [MarshalAs(UnmanagedType.Interface), In] Point Point1, [Optional, MarshalAs(UnmanagedType.Struct), In] object ParentStock);
        /// <summary>
        /// Step and StepBack each take a count as a 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x38)]
        void Step([In] int Steps);
        [DispId(0x39), MethodImpl(MethodImplOptions.InternalCall)]
        void Pause();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3a)]
        void Play();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(60), MethodImpl(MethodImplOptions.InternalCall)]
        void Stop();
        /// <summary>
        /// Ops travels as a VARIANT. A managed object array placed here is marshalled as a
        /// SAFEARRAY of VARIANTs.
        /// </summary>
        [DispId(0x40), MethodImpl(MethodImplOptions.InternalCall)]
        void PlayMultiple([In, MarshalAs(UnmanagedType.Struct)] object Ops);
        /// <summary>
        /// These Export methods and ActivateCustomSimulation take the target simulation as a
        /// late-bound IDispatch rather than a typed interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5f)]
        void ExportMachineSetupToSimulation([In, MarshalAs(UnmanagedType.IDispatch)] object Simulation);
        [DispId(0x60), MethodImpl(MethodImplOptions.InternalCall)]
        void ExportSimulationSolidsToSimulation([In, MarshalAs(UnmanagedType.IDispatch)] object Simulation);
        [DispId(0x61), MethodImpl(MethodImplOptions.InternalCall)]
        void ExportAllToolsToSimulation([In, MarshalAs(UnmanagedType.IDispatch)] object Simulation);
        /// <summary>
        /// The tool, like the simulation, crosses as IDispatch.
        /// </summary>
        [DispId(0x62), MethodImpl(MethodImplOptions.InternalCall)]
        void ExportToolToSimulation([MarshalAs(UnmanagedType.IDispatch), In] object Simulation, [In, MarshalAs(UnmanagedType.IDispatch)] object Tool);
        [DispId(0x63), MethodImpl(MethodImplOptions.InternalCall)]
        void ActivateCustomSimulation([In, MarshalAs(UnmanagedType.IDispatch)] object Simulation);
        /// <summary>
        /// The directory and prefix are BSTRs, and Width and Height are 32-bit ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x67)]
        void GenerateImages([In, MarshalAs(UnmanagedType.BStr)] string FileDirectory, [In, MarshalAs(UnmanagedType.BStr)] string FilePrefix, [In] EspritConstants.espImageFormatType Format, [In] int Width, [In] int Height);
        [DispId(0x68), MethodImpl(MethodImplOptions.InternalCall)]
        void SectionStock([In] EspritConstants.espSimSectionStockType Type);
        [DispId(0x69), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowSlugRemovalDialog();
        [DispId(110), MethodImpl(MethodImplOptions.InternalCall)]
        void StepBack([In] int Steps);
    }
    [ComImport, TypeLibType(4288), Guid("A9B73C12-5A6D-4144-854F-5359E7BDB8C2")]
    public partial interface ISimulationSolid
    {
        /// <summary>
        /// File is a BSTR path, and Binary chooses the file form requested from the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        void SaveToStlFile([MarshalAs(UnmanagedType.BStr), In] string File, [In] bool Binary);
        /// <summary>
        /// SpecialName together with the get_ prefix, and the shared DispId 0x17 with
        /// set_Orientation, make this pair the accessors of one COM property. The ESPPLANE struct
        /// is returned by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x17)]
        ESPPLANE get_Orientation();
        /// <summary>
        /// The struct is passed by reference but marked In, so the callee reads it through a
        /// pointer and nothing is copied back to the caller.
        /// </summary>
        [DispId(0x17), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_Orientation([In] ref ESPPLANE pVal);
        /// <summary>
        /// Unlike SaveToStlFile, this call takes only the path, so no format choice is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        void SaveToNativeFile([In, MarshalAs(UnmanagedType.BStr)] string File);
    }
}
