/*
 * Wraps a COM collection that supports removal by a VARIANT index and enumeration; foreach goes
 * through GetEnumerator, which the custom marshaler adapts from the COM enumerator.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{

    
    
    [TypeLibType(2)]
    [Guid("889679F0-74DB-43C0-8273-92733D07A192")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class DraftConicFeaturesClass : IDraftConicFeatures, DraftConicFeatures, IEnumerable
    {
        
        
        /// <summary>
        /// Index is a VARIANT, so the C# argument type sets its VARIANT type: an int becomes VT_I4
        /// and a string VT_BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(3)]
public virtual extern void Remove([MarshalAs(UnmanagedType.Struct)] [In] object Index);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(1)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a"
)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
