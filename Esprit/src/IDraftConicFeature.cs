/*
 * Declares the COM interface for a draft conic feature. It extends IFeature and is itself an
 * ordered, enumerable list of ComFeatureElement items that can be added, inserted, removed and
 * cleared. Members inherited from the base interface are redeclared with new because COM interop
 * builds each interface's vtable only from its own declarations, in order. Moving any member
 * shifts every later slot.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.ComponentModel.Design;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("ACEDE469-BEBA-4B5C-81FF-DAAF85E49003")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IDraftConicFeature : IFeature, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Redeclared so the slot exists in this interface's vtable. [Out] copies the values the
        /// native side writes back into the caller's double array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743820)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        new void GetElement(
                        [Out()]
                        [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)]
                        double[] Ele);

        /// <summary>
        /// Redeclared for the same vtable reason. The array is copied to native memory and, being
        /// [In] only, not copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743821)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        new void SetElement(
                        [In()]
                        [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)]
                        double[] Ele);

        /// <summary>
        /// Redeclared with new so this interface carries its own slot for it at this position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        new void FireProgrammableEvent();

        /// <summary>
        /// Appends an element passed as an interface pointer, with no index argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(201)]
        void Add(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        EspritFeatures.ComFeatureElement pIComFeatureElement);

        /// <summary>
        /// Unlike the VARIANT-indexed collections, this takes a plain int index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(203)]
        void Remove(
                        [In()]
                        int Index);

        /// <summary>
        /// Takes no arguments and clears the list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(204)]
        void RemoveAll();

        /// <summary>
        /// Enumerates the feature's elements by adapting the native IEnumVARIANT to an IEnumerator,
        /// so foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// InsertBeforeIndex is an int giving the position the element goes in front of. The
        /// element travels as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(205)]
        void Insert(
                        [In()]
                        int InsertBeforeIndex, 
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        EspritFeatures.ComFeatureElement pIComFeatureElement);

        /// <summary>
        /// The extremity enum picks the end, and the point comes back as a Point interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(251)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Point Extremity(
                        [In()]
                        EspritConstants.espExtremityType ExtModif);
    }
}
