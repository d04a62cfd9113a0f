/*
 * Declares the dual COM interface for a single operation, exposed to .NET by its GUID through a
 * runtime callable wrapper. An operation can also be enumerated: foreach uses the DispId -4
 * member, and its custom marshaler wraps the native IEnumVARIANT as an IEnumerator. The members
 * handle child operations, rebuild and dirty state, collinear and rotary axes, inserted technology
 * items and stock files. Early-bound calls use the vtable slot given by declaration order, so that
 * order must match the native interface; DispIds matter only for late binding.
 */
using Esprit;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [Guid("DD69EDA0-293A-416A-B801-4EAFEC44D434")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public partial interface IOperation : IGraphicObject, IEnumerable
    {
        /// <summary>
        /// FHidden keeps this member out of type browsers. The marshaling attribute fixes the
        /// element count at 15 doubles, and the caller allocates the array that native code writes
        /// into.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(1610743820)]
        void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        /// <summary>
        /// Counterpart of GetElement, using the same fixed 15-double layout, but here the data
        /// flows into native code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(1610743821)]
        void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        void FireProgrammableEvent();

        /// <summary>
        /// The child is passed as an Operation interface pointer, while Remove takes an int index,
        /// so undoing an Add requires knowing the child's position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Add([In][MarshalAs(UnmanagedType.Interface)] Operation ChildpOperation);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Remove([In] int Index);

        /// <summary>
        /// FRestricted hides this member from late-bound scripting views. The custom marshaler lets
        /// managed foreach walk the children, and each element arrives as an object that must be
        /// cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(98)]
        void Rebuild();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        RotaryAngleSolutions GetRotaryAngleSolutions();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(99)]
        void Reexecute();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(109)]
        void MakeDirty();
        /// <summary>
        /// Both file names come back as BSTR out parameters, so a call site must supply two out
        /// variables even if it uses only one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(111)]
        void GetEDMSimulationFile([Out][MarshalAs(UnmanagedType.BStr)] out string pFileName1, [Out][MarshalAs(UnmanagedType.BStr)] out string pFileName2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(112)]
        EspritConstants.espGuiReturnVal EditTechnology();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(113)]
        [return: MarshalAs(UnmanagedType.Interface)]
        FeatureChain GetStartTurningProfile();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(114)]
        [return: MarshalAs(UnmanagedType.Interface)]
        FeatureChain GetEndTurningProfile();
        /// <summary>
        /// Axis is a VARIANT, so the accepted forms are decided natively. CollinearAxisMode and
        /// CollinearAxisPosition take the same VARIANT axis argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(116)]
        void FixCollinearAxis([In][MarshalAs(UnmanagedType.Struct)] object Axis, [In] EspritConstants.espCollinearAxisMode Mode, [In] double Position);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(117)]
        EspritConstants.espCollinearAxisMode CollinearAxisMode([In][MarshalAs(UnmanagedType.Struct)] object Axis);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(118)]
        double CollinearAxisPosition([In][MarshalAs(UnmanagedType.Struct)] object Axis);
        /// <summary>
        /// This accessor takes an int index and returns a CustomMachineAxis interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(119)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CustomMachineAxis FixedCollinearAxis([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(121)]
        void InsertTechnology([In] int ToolPathIndex, [In][MarshalAs(UnmanagedType.IDispatch)] object Technology);
        /// <summary>
        /// SpecialName with a get_ prefix marks the getter of an indexed property. C# therefore
        /// sees a plain method that takes the index and returns the item as an IDispatch-backed
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(123)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_InsertTechnologyItem([In] int InsertTechnologyIndex);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(124)]
        void RemoveInsertTechnology([In] int InsertTechnologyIndex);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(126)]
        void PartialRebuild();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(127)]
        int FixedCollinearAxisCount();
        /// <summary>
        /// Returns a bool and also hands back an out SAFEARRAY as an untyped System.Array, whose
        /// elements must be cast one by one; GetEndStock follows the same pattern.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(128)]
        bool GetStartStock(out Array pStartStockSimFiles);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(129)]
        bool GetEndStock(out Array pEndStockSimFiles);
        /// <summary>
        /// The SAFEARRAY comes back as an untyped System.Array; GetLinearAxes returns the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(131)]
        Array GetRotaryAxes();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(132)]
        bool GetRotaryAxisFixed([In][MarshalAs(UnmanagedType.Struct)] object Axis);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(133)]
        double GetRotaryAxisPosition([In][MarshalAs(UnmanagedType.Struct)] object Axis);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(134)]
        void SetRotaryAxisPosition([In][MarshalAs(UnmanagedType.Struct)] object Axis, [In] double Pos);
        /// <summary>
        /// Both axes come back through out interface pointers, but SetRotaryMotionAxes takes
        /// VARIANTs, so the getter and setter use different parameter types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(135)]
        void GetRotaryMotionAxes([Out][MarshalAs(UnmanagedType.Interface)] out CustomMachineAxis pAxis1, [Out][MarshalAs(UnmanagedType.Interface)] out CustomMachineAxis pAxis2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(136)]
        void SetRotaryMotionAxes([In][MarshalAs(UnmanagedType.Struct)] object Axis1, [In][MarshalAs(UnmanagedType.Struct)] object Axis2);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(137)]
        Array GetLinearAxes();
    }
}
