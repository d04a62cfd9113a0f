/*
 * Exposes a COM document object to managed code. The runtime creates the underlying object from
 * the class GUID, and each method here is an extern stub whose call the runtime forwards to that
 * object under the DispId it carries. No class interface is generated, so clients work through
 * IDualDocument and Document. They subscribe to events through _IDocumentEvents_Event, which the
 * ComSourceInterfaces attribute ties to the _IDocumentEvents source interface. Optional object
 * parameters travel as VARIANTs, strings as BSTRs, and results typed object come back as IDispatch
 * wrappers that need a cast.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{

    
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("C8627737-0FFF-4EAB-9289-1271353F111E")]
    [ComSourceInterfaces("Esprit._IDocumentEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public partial class DocumentClass : IDualDocument, Document, _IDocumentEvents_Event
    {
        
        
        /// <summary>
        /// There is no managed body: InternalCall with MethodCodeType.Runtime makes the runtime
        /// route the call to the COM object, and since no signature here preserves HRESULTs, a
        /// failing one surfaces as a managed exception, typically a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern void Save();

        
        
        /// <summary>
        /// Both arguments are optional VARIANTs; a C# caller may leave them out, and the compiler
        /// then passes Type.Missing, which reaches COM as an absent-argument VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(101)]
public virtual extern void Refresh([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object RefreshType, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object RefreshHint);

        
        
        /// <summary>
        /// Each coordinate is boxed into a VARIANT whose type follows the C# argument, for example
        /// 1.5 goes as VT_R8 and 2 as VT_I4; the result comes back as the Point interface, so no
        /// cast is needed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(122)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Point GetPoint([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Vx, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Vy, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Vz);

        
        
        /// <summary>
        /// All four arguments are optional VARIANTs, and the Line result is an interface pointer
        /// wrapped for managed use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(123)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Line GetLine([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v1, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v2, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v3, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v4);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(124)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Circle GetCircle([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v1, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v2);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(125)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Segment GetSegment([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v1, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v2);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(126)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern Arc GetArc([Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v1, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v2, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v3, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object v4);

        
        
        /// <summary>
        /// FileName travels as a BSTR; a null string becomes a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(136)]
public virtual extern void SaveAs([MarshalAs(UnmanagedType.BStr)] [In] string FileName);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(137)]
public virtual extern void SaveCopyAs([MarshalAs(UnmanagedType.BStr)] [In] string FileName);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(141)]
        public virtual extern void DeleteDuplicateElements();

        
        
        /// <summary>
        /// NewP0 must be something the marshaler can hand over as the Point interface, such as the
        /// object GetPoint returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(142)]
public virtual extern void MoveP0([MarshalAs(UnmanagedType.Interface)] [In] Point NewP0);

        
        
        /// <summary>
        /// Prompt goes as a BSTR, the optional Type VARIANT may be omitted, and the result arrives
        /// already typed as IGraphicObject.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(143)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern IGraphicObject GetAnyElement([MarshalAs(UnmanagedType.BStr)] [In] string Prompt, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Type);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(156)]
        public virtual extern void PrintFile();

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(157)]
public virtual extern void MergeFile([MarshalAs(UnmanagedType.BStr)] [In] string MergeFileName, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Val);

        
        
        /// <summary>
        /// pITool is passed as an IDispatch pointer, so the argument has to support late binding;
        /// the bool result is converted from a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(162)]
public virtual extern bool ToolInUse([MarshalAs(UnmanagedType.IDispatch)] [In] object pITool);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(172)]
        public virtual extern void FlushEvents();

        
        
        /// <summary>
        /// ItemNumber is in/out: the caller's value is sent, and whatever the COM side writes is
        /// copied back into the same variable after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(175)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern IGraphicObject GetAnyElementItem([MarshalAs(UnmanagedType.BStr)] [In] string Prompt, [In] [Out] ref int ItemNumber, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Type);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(178)]
        public virtual extern void OpenUndoTransaction();

        
        
        /// <summary>
        /// Commit is marshaled as a VARIANT_BOOL, so true arrives as -1 and false as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(179)]
public virtual extern void CloseUndoTransaction([In] bool Commit);

        
        
        /// <summary>
        /// The result is a bare IDispatch object and needs a cast or late binding; ParentObject, if
        /// passed, is a VARIANT both sent and returned by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(180)]
[return: MarshalAs(UnmanagedType.IDispatch)]
public virtual extern object GetAnyElementObject([MarshalAs(UnmanagedType.BStr)] [In] string Prompt, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Type, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] [Out] ref object ParentObject);

        
        
        /// <summary>
        /// The returned SAFEARRAY becomes a System.Array whose lower bound can be other than zero,
        /// so loops should use GetLowerBound and GetUpperBound.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(181)]
public virtual extern Array Propagate([MarshalAs(UnmanagedType.IDispatch)] [In] object ElementObject);

        
        
        /// <summary>
        /// ToolId goes as a BSTR and the profile comes back as an IDispatch object that callers
        /// must cast; CreateHolderProfile, CreateCutterProfile and CreateShankProfile share this
        /// signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(183)]
[return: MarshalAs(UnmanagedType.IDispatch)]
public virtual extern object CreateToolProfile([MarshalAs(UnmanagedType.BStr)] [In] string ToolId);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(184)]
[return: MarshalAs(UnmanagedType.IDispatch)]
public virtual extern object CreateHolderProfile([MarshalAs(UnmanagedType.BStr)] [In] string ToolId);

        
        
        /// <summary>
        /// Returns an int, the same type DisableDigitizeEvents takes as its Cookie.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(186)]
public virtual extern int EnableDigitizeEvents([MarshalAs(UnmanagedType.BStr)] [In] string Prompt, [Optional] [MarshalAs(UnmanagedType.Struct)] [In] object Type);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(187)]
public virtual extern void DisableDigitizeEvents([In] int Cookie);

        
        
        /// <summary>
        /// pObjects is passed by reference as a SAFEARRAY, and the text result is converted from a
        /// BSTR to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(190)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string EncodeTechnologyGeometry([In] ref Array pObjects);

        
        
        /// <summary>
        /// Takes a string and returns a SAFEARRAY as a System.Array, the same type
        /// EncodeTechnologyGeometry accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(191)]
public virtual extern Array DecodeTechnologyGeometry([MarshalAs(UnmanagedType.BStr)] [In] string Text);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(192)]
        public virtual extern void InvalidateWindows();

        
        
        /// <summary>
        /// TypeLibFunc(64) is the FHidden flag, which hides the method from type-library browsers
        /// without blocking calls; newVal goes as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(194)]
        [TypeLibFunc(64)]
        public virtual extern void SetModifiedFlag([In] bool newVal);

        
        
        /// <summary>
        /// The marshaler fills each of the three out parameters from an IDispatch pointer after the
        /// call, and each reaches the caller as an object that needs a cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(197)]
        [TypeLibFunc(64)]
        public virtual extern void GetToolSimulationSetup([MarshalAs(UnmanagedType.BStr)] [In] string ToolId, [MarshalAs(UnmanagedType.IDispatch)][Out] out object OrientU, [MarshalAs(UnmanagedType.IDispatch)][Out] out object OrientV, [MarshalAs(UnmanagedType.IDispatch)][Out] out object LengthComp);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(199)]
        public virtual extern int SuspendRedraw();

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(200)]
        public virtual extern int ResumeRedraw();

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(201)]
[return: MarshalAs(UnmanagedType.IDispatch)]
public virtual extern object CreateCutterProfile([MarshalAs(UnmanagedType.BStr)] [In] string ToolId);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(202)]
[return: MarshalAs(UnmanagedType.IDispatch)]
public virtual extern object CreateShankProfile([MarshalAs(UnmanagedType.BStr)] [In] string ToolId);
    }
}
