/*
 * Wraps a COM annotation object as one .NET class that answers to six interfaces: IAnnotation,
 * Annotation, Notes, Leader, Dimension and Hatch. Every member is an extern InternalCall stub, so
 * the runtime forwards each call to the COM object created from the class GUID and marshals
 * arguments and results as the attributes direct. The Notes, Leader, Dimension and Hatch members
 * are explicit implementations, reachable only through a reference cast to that interface. Each of
 * those four sets repeats the same graphic-object properties; Dimension adds arrow settings and
 * Hatch adds a segment collection. The class holds no managed state, so every read and write goes
 * to the same COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritConstants;

namespace Esprit
{
    [ComImport]
    [Guid("44BE05D5-1A77-4728-863D-A077270ACE5F")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class AnnotationClass : IAnnotation, Annotation, Notes, Leader, Dimension, Hatch
    {
        /// <summary>
        /// Fills a caller-supplied buffer that is marshalled as a native array of 15 doubles, so
        /// pass an array at least that long. Out marks the data as flowing back from the COM object
        /// only, so the array's prior contents are not sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743820)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// Sends the same 15-double layout that GetElement reads back, so an array filled by
        /// GetElement can be changed and passed here. In means nothing the COM side writes is
        /// copied back into the array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743821)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// DispId 25 is the dispatch number late-bound callers use for this member. Because it is
        /// public, it also serves any listed interface that declares the same method and has no
        /// explicit implementation below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void FireProgrammableEvent();

        /// <summary>
        /// Members qualified with an interface name are explicit implementations: they are
        /// invisible on an AnnotationClass reference and need a cast, for example
        /// ((Notes)obj).TypeName. The runtime queries the COM object for that interface before each
        /// call. BStr returns the native BSTR as a managed string.
        /// </summary>
        extern string Notes.TypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// FHidden keeps this getter out of type-library browsers and IntelliSense, but it can
        /// still be called through the interface.
        /// </summary>
        extern uint Notes.Handle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        /// <summary>
        /// Returned as a BSTR converted to a managed string, like TypeName.
        /// </summary>
        extern string Notes.Key
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// The getter hands back the COM object's own Layer interface pointer, wrapped as a
        /// runtime-callable object rather than copied.
        /// </summary>
        extern Layer Notes.Layer
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            // The setter passes the given object's COM interface pointer. A managed object used
            // here must itself be exposable to COM as a Layer.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// The ComAliasName attributes only record that this uint is an OLE_COLOR in the type
        /// library; marshalling is a plain 32-bit unsigned value in both directions.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        extern uint Notes.Color
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }

        /// <summary>
        /// The getter and setter exchange an espLineType value from EspritConstants as a plain enum
        /// value.
        /// </summary>
        extern espLineType Notes.LineType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Gives the owning Document as an interface pointer wrapped for .NET. There is no setter,
        /// so an annotation cannot be moved to another document through this property.
        /// </summary>
        extern Document Notes.Document
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Read-only; the espGraphicObjectType value comes from the COM object on every read and is
        /// not cached here.
        /// </summary>
        extern espGraphicObjectType Notes.GraphicObjectType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Hidden, read-only integer taken from the COM object on each read.
        /// </summary>
        extern int Notes.Number
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        /// <summary>
        /// Same 15-double marshalling as the public GetElement, reached through a Notes reference.
        /// The public method and this one are separate stubs, so each goes through its own
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Notes.GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Notes.SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// Exchanged as a managed bool; the default COM bool marshalling applies because no
        /// MarshalAs is given.
        /// </summary>
        extern bool Notes.Grouped
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// The espLineWeight value set here is read back through the getter, which also goes to the
        /// COM object.
        /// </summary>
        extern espLineWeight Notes.LineWeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Returned as IDispatch, so the result is a late-bound object; use dynamic or reflection
        /// to reach its members.
        /// </summary>
        extern object Notes.CustomProperties
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        /// <summary>
        /// Another managed string converted from a BSTR on each read.
        /// </summary>
        extern string Notes.GuiTypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Read-only integer from the COM object, not stored by this class.
        /// </summary>
        extern int Notes.GraphicsCollectionIndex
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Also marshalled as IDispatch, giving a late-bound handle to the underlying COM graphic
        /// object.
        /// </summary>
        extern object Notes.ComGraphicObject
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        /// <summary>
        /// Explicit Notes version of FireProgrammableEvent; the call is forwarded on the Notes
        /// interface rather than on the class's own public member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void Notes.FireProgrammableEvent();

        /// <summary>
        /// Public, not tied to one interface; the index is passed to the COM object unchanged as a
        /// 32-bit integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In] int vbIndex);

        /// <summary>
        /// Returns a Note interface pointer from the COM object, wrapped for .NET.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Note Add();

        /// <summary>
        /// The Leader block repeats the Notes property set member for member, with the same
        /// marshalling, and is reached through a cast to Leader.
        /// </summary>
        extern string Leader.TypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern uint Leader.Handle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        extern string Leader.Key
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern Layer Leader.Layer
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// Same OLE_COLOR marshalling as Notes.Color, forwarded on the Leader interface.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        extern uint Leader.Color
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }

        extern espLineType Leader.LineType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern Document Leader.Document
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        extern espGraphicObjectType Leader.GraphicObjectType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int Leader.Number
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        /// <summary>
        /// Same 15-double buffer rule as the public GetElement, reached through the Leader
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Leader.GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// Sends 15 doubles from the caller's array through the Leader interface; nothing is copied
        /// back into the array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Leader.SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        extern bool Leader.Grouped
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern espLineWeight Leader.LineWeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern object Leader.CustomProperties
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        extern string Leader.GuiTypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern int Leader.GraphicsCollectionIndex
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Late-bound IDispatch result, as in the Notes block.
        /// </summary>
        extern object Leader.ComGraphicObject
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void Leader.FireProgrammableEvent();

        /// <summary>
        /// The Dimension block repeats the common property set and then adds the three arrow
        /// members below; all of them need a cast to Dimension.
        /// </summary>
        extern string Dimension.TypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern uint Dimension.Handle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        extern string Dimension.Key
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern Layer Dimension.Layer
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        [ComAliasName("stdole.OLE_COLOR")]
        extern uint Dimension.Color
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }

        extern espLineType Dimension.LineType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern Document Dimension.Document
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        extern espGraphicObjectType Dimension.GraphicObjectType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int Dimension.Number
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        /// <summary>
        /// Same fixed 15-double buffer, forwarded on the Dimension interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Dimension.GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Dimension.SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        extern bool Dimension.Grouped
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern espLineWeight Dimension.LineWeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern object Dimension.CustomProperties
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        extern string Dimension.GuiTypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern int Dimension.GraphicsCollectionIndex
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern object Dimension.ComGraphicObject
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void Dimension.FireProgrammableEvent();

        /// <summary>
        /// Present only in the Dimension block; the arrow members are not reachable through Notes,
        /// Leader or Hatch.
        /// </summary>
        extern espArrowType Dimension.ArrowType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// A double exchanged by value in both directions, with no conversion.
        /// </summary>
        extern double Dimension.ArrowHeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// A double marshalled like ArrowHeight, read from and written to the COM object on each
        /// access.
        /// </summary>
        extern double Dimension.ArrowWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// The Hatch block repeats the common property set and adds AnnotationSegments at the end;
        /// reach it through a cast to Hatch.
        /// </summary>
        extern string Hatch.TypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern uint Hatch.Handle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        extern string Hatch.Key
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern Layer Hatch.Layer
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        [ComAliasName("stdole.OLE_COLOR")]
        extern uint Hatch.Color
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }

        extern espLineType Hatch.LineType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern Document Hatch.Document
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        extern espGraphicObjectType Hatch.GraphicObjectType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int Hatch.Number
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
        }

        /// <summary>
        /// Same 15-double buffer rule, forwarded on the Hatch interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Hatch.GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void Hatch.SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        extern bool Hatch.Grouped
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern espLineWeight Hatch.LineWeight
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        extern object Hatch.CustomProperties
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        extern string Hatch.GuiTypeName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern int Hatch.GraphicsCollectionIndex
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern object Hatch.ComGraphicObject
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }

        /// <summary>
        /// Explicit Hatch version, forwarded on the Hatch interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void Hatch.FireProgrammableEvent();

        /// <summary>
        /// Read-only; returns the AnnotationSegments interface, which AnnotationSegmentsClass
        /// implements, so Add and Remove on the result act on this hatch's segments.
        /// </summary>
        extern AnnotationSegments Hatch.AnnotationSegments
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
