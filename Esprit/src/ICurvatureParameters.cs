/*
 * Declares the COM interface for a curvature colour map held as an array of COLORVALUEPAIR
 * records. The map is exposed as an explicit get and set method pair that share one dispatch id.
 */
namespace Esprit
{
    using System;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("F19B9B04-455A-48D7-B775-45B619C95F72")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface ICurvatureParameters
    {
        
        /// <summary>
        /// Dispatch id 1 is shared with set_Map, so late-bound callers see a single Map property,
        /// with get and put told apart by the invoke kind. The result is a SAFEARRAY of VT_RECORD
        /// elements, marshaled into a System.Array of COLORVALUEPAIR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return : MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(COLORVALUEPAIR))]
        System.Array get_Map();

        /// <summary>
        /// The array is passed by ref as a SAFEARRAY of COLORVALUEPAIR records. Elements of any
        /// other type cannot be marshaled to this record subtype.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void set_Map(
                        [In()]
                        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(COLORVALUEPAIR))]
                        ref System.Array pVal);
    }
}
