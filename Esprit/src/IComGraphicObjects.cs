/*
 * Declares a COM collection of graphic objects that can only be enumerated and pruned, since no
 * add member is declared. Members map to vtable slots in declaration order, so their order must
 * stay fixed.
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
    [Guid("17ACD2ED-7655-46C2-B03C-2F95C1358E21")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IComGraphicObjects : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// The index is marshaled as a VARIANT, so callers may pass any boxed value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Index);

        /// <summary>
        /// The marshaler turns the native IEnumVARIANT into an IEnumerator for foreach. FRestricted
        /// hides this member from late-bound scripting clients.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
