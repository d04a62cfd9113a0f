/*
 * Wraps a COM object that exposes a Map property: an array of COLORVALUEPAIR records, read and
 * written as a whole.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("C6A50087-4BF7-4E52-B103-4F6D542FD9F9"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CurvatureParametersClass : ICurvatureParameters, CurvatureParameters
    {
        /// <summary>
        /// The getter and setter share DispId 1 because they are the get and put halves of one COM
        /// property. The array is a SAFEARRAY of VT_RECORD, and each element is a COLORVALUEPAIR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(COLORVALUEPAIR))]
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array get_Map();
        /// <summary>
        /// The whole array is replaced in one call and must contain COLORVALUEPAIR records to match
        /// the VT_RECORD marshalling.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Map([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(COLORVALUEPAIR))] ref Array pVal);
    }
}
