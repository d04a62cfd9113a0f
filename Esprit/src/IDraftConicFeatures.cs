/*
 * Declares the COM collection of draft conic features, which supports only VARIANT-indexed removal
 * and enumeration, since no add member is declared. Member order fixes the vtable slots.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("ABC75F80-7045-4D6E-8BFF-DAE40E0D843D")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IDraftConicFeatures : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// The index is marshaled as a VARIANT, unlike the int index used inside a single feature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Index);

        /// <summary>
        /// Dispatch id -4 marks the enumerator, and the custom marshaler turns IEnumVARIANT into an
        /// IEnumerator for foreach.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
