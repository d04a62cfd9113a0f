/*
 * Declares a dual COM interface through which managed code reads and edits a hatch graphic object
 * held by the COM server. Every member is an InternalCall stub that the runtime forwards to the
 * unmanaged implementation, either through the vtable or by its DispId through IDispatch. The
 * members restate the common graphic-object properties and element accessors and add
 * AnnotationSegments. Member order fixes the vtable slot each early-bound call uses, so inserting
 * or reordering members would send calls to the wrong slot.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [Guid("ACA6B58F-3698-4197-9D98-C9E739C40876")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface Hatch : IGraphicObject
  {
    [DispId(11)]
    string TypeName
    {
      // The name comes back as a BSTR, which the marshaller copies into a managed string.
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(11)]
      [return: MarshalAs(UnmanagedType.BStr)]
      get;
    }

    [DispId(12)]
    uint Handle
    {
      // TypeLibFunc 0x40 is FHidden, so object browsers hide this getter, though it stays
      // callable.
      [MethodImpl(MethodImplOptions.InternalCall)]
      [TypeLibFunc((short) 0x40)]
      [DispId(12)]
      get;
    }

    [DispId(13)]
    string Key
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(13)]
      [return: MarshalAs(UnmanagedType.BStr)]
      get;
    }

    [DispId(14)]
    Layer Layer
    {
      // Both accessors pass the layer as a COM interface pointer, and the runtime wraps the
      // returned pointer in a managed object.
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(14)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(14)]
      [param: In, MarshalAs(UnmanagedType.Interface)]
      set;
    }

    /// <summary>
    /// The OLE_COLOR value is carried as a uint, and for an RGB colour its low three bytes are red,
    /// green and blue, so pure red is 0x000000FF and pure blue is 0x00FF0000.
    /// </summary>
    [DispId(15)]
    [ComAliasName("stdole.OLE_COLOR")]
    uint Color
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(15)]
      [return: ComAliasName("stdole.OLE_COLOR")]
      get;
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(15)]
      [param: In, ComAliasName("stdole.OLE_COLOR")]
      set;
    }

    [DispId(16)]
    EspritConstants.espLineType LineType
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(16)]
      get;
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(16)]
      [param: In]
      set;
    }

    [DispId(17)]
    Document Document
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(17)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }

    [DispId(18)]
    EspritConstants.espGraphicObjectType GraphicObjectType
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(18)]
      get;
    }

    /// <summary>
    /// The getter is marked FHidden like Handle, so browsers hide it.
    /// </summary>
    [DispId(0x6002000B)]
    int Number
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(0x6002000B)]
      [TypeLibFunc((short) 0x40)]
      get;
    }

    /// <summary>
    /// Fills an array that the caller supplies, marshalled as a C-style array of doubles with
    /// SizeConst 15; [Out] means the results are read back from that same array.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000C)]
    void GetElement(
      [Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// Sends the caller's array to the server in the same 15-double layout that GetElement uses;
    /// because it is [In] only, nothing is copied back.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000D)]
    void SetElement(
      [In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    [DispId(19)]
    bool Grouped
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(19)]
      get;
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(19)]
      [param: In]
      set;
    }

    [DispId(20)]
    EspritConstants.espLineWeight LineWeight
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(20)]
      get;
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(20)]
      [param: In]
      set;
    }

    [DispId(21)]
    object CustomProperties
    {
      // Returned as IDispatch and typed as object, so its members are reached late-bound, for
      // example through dynamic.
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(21)]
      [return: MarshalAs(UnmanagedType.IDispatch)]
      get;
    }

    [DispId(22)]
    string GuiTypeName
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(22)]
      [return: MarshalAs(UnmanagedType.BStr)]
      get;
    }

    [DispId(23)]
    int GraphicsCollectionIndex
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(23)]
      get;
    }

    [DispId(24)]
    object ComGraphicObject
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(24)]
      [return: MarshalAs(UnmanagedType.IDispatch)]
      get;
    }

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(25)]
    void FireProgrammableEvent();

    /// <summary>
    /// DispId 101 lies outside the 11–25 range used by the members above; the collection comes back
    /// as an interface pointer.
    /// </summary>
    [DispId(101)]
    AnnotationSegments AnnotationSegments
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(101)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }
  }
}
