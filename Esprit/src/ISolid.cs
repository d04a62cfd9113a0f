#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Security.Permissions;
    using System;
    
    /// <summary>
    /// <para>Interface object = "ISolid" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("106E9EC4-1CC2-48AC-887F-4A4033005496")]
    public partial interface ISolid : IGraphicObject
    {
        /// <summary>
        /// <para>Function GetElement()</para>
        /// <para>Returns the input solid element.</para>
        /// </summary>
        /// <param name="Ele">
        /// <para>[out] Double: Array containing the returned solid element.</para>
        /// <para>Array containing the returned solid element in following order: {x, y, z, width, height, depth, rotation_x, rotation_y, rotation_z, a, b, c, flag, UserKey, UserKeyExt} (flag corresponds to box component of solid element)</para>
        /// </param>
        /// <remarks>
        /// <para>Array has to hold 15 values.</para>
        /// <para>Please note that the values of width, height and depth are always positive numbers.</para>
        /// <para>Parameter a, b, and c are deprecated in Visual Basic. These parameters are kept in order to be compatible with some CORBA compliant language (e.g. Java).</para>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x6005400C)]
        [TypeLibFunc((short)(0x0040))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetElement(
                        [Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] 
                            double[] Ele);
        
        /// <summary>
        /// <para>Function SetElement()</para>
        /// <para>Sets the solid element.</para>
        /// </summary>
        /// <param name="Ele">
        /// <para>[in] Double: Array containing the solid element.</para>
        /// <para>Array containing structur of new solid element in following order: {x, y, z, width, height, depth, rotation_x, rotation_y, rotation_z, a, b, c, flag, UserKey, UserKeyExt} (flag corresponds to box component of solid element)</para>
        /// </param>
        /// <remarks>
        /// <para>Array has to hold 15 values.</para>
        /// <para>Parameter a, b, and c are deprecated in Visual Basic. These parameters are kept in order to be compatible with some CORBA compliant language (e.g. Java).</para>
        /// <para>Note that all parameter, including width, height and depth can be specified as negative values and no error will be rudiced. However, width, height and depth will be stored as a positive value. The negative values will then be used to determine the X, Y and Z offset of the solid with respect to the specified coordinates in X, Y and Z.</para>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x6005400D)]
        [TypeLibFunc((short)(0x0040))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetElement(
                        [In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] 
                            double[] Ele);
        
        /// <summary>
        /// <para>Sub FireProgrammableEvent()</para>
        /// <para>Fire programmable event for GeometryChange.</para>
        /// </summary>
        /// <remarks>
        /// <para>this function used rarely and only for special cases. Example: delete the last point of a line.</para>
        /// </remarks>
        [DispId(0x00000019)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FireProgrammableEvent();
        
        /// <summary>
        /// <para>LineIntersect()</para>
        /// <para>returns the set of intersection items between solid and given line</para>
        /// </summary>
        /// <param name="Line">
        /// <para>[in] Line: Line to intersect with</para>
        /// </param>
        [DispId(0x00000065)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(SOLID_INTERSECTION_ITEM))]
        Array LineIntersect([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line);
    }
}
