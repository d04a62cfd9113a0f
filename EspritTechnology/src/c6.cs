/*
 * Declares four dual COM interfaces that each expose the same three arrays: approach strategies,
 * feed links and rapid link strategies. Each array is read with a get_ method and replaced with a
 * set_ method that takes the array by reference. These are plain methods marked SpecialName, so C#
 * callers invoke them as methods rather than with property syntax. The arrays cross as SAFEARRAYs,
 * and nothing here fixes their element type.
 */
namespace EspritTechnology
{
    using EspritConstants;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security;

    [ComImport, Guid("05ACE146-B951-4684-9AB5-27BDBA497E6F"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface ITechLatheMill5xBlade
    {
        /// <summary>
        /// get_ApproachStrategies and set_ApproachStrategies share DispId 0x20, so late binding
        /// sees them as one property. The same pairing holds for 0x23 and 0x26 below.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_ApproachStrategies();
        /// <summary>
        /// Because the array is passed by reference, the caller must hold it in a variable; a
        /// literal or an expression result cannot be passed as a ref argument.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x23), SpecialName]
        void set_FeedLinks([In] ref Array pVal);
        [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x26), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }

    [ComImport, Guid("C597FA13-134D-4647-B226-CC6AF2744F5D"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface ITechLatheMill5xComposite
    {
        /// <summary>
        /// These DispIds differ from ITechLatheMill5xBlade (5 and 0x10 versus 0x20 and 0x23),
        /// although RapidLinksStrategies is 0x26 in both. Late-bound code cannot reuse one
        /// interface's IDs for another.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_ApproachStrategies();
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_FeedLinks();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_FeedLinks([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x26), SpecialName]
        Array get_RapidLinksStrategies();
        [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);
    }

    [ComImport, Guid("C07C4338-1199-4359-B5ED-B2217A2875EB"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface ITechLatheMill5xContourMilling
    {
        /// <summary>
        /// This interface declares RapidLinksStrategies before FeedLinks, using IDs 8, 9 and 0x38.
        /// Its vtable slots therefore differ from the two interfaces above, even for methods with
        /// the same names, so the members must not be reordered to match them.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_ApproachStrategies();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_RapidLinksStrategies();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_FeedLinks();
        [DispId(0x38), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_FeedLinks([In] ref Array pVal);
    }

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("27636B7A-D2E8-4C7E-8522-0F3B504208A3"), ComImport]
    public interface ITechLatheMill5xImpeller
    {
        /// <summary>
        /// Same member order as ITechLatheMill5xContourMilling. FeedLinks is 0x10 here, as it is in
        /// ITechLatheMill5xComposite, but IDs 14 and 15 match no other interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14), SpecialName]
        Array get_ApproachStrategies();
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void set_ApproachStrategies([In] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15), SpecialName]
        Array get_RapidLinksStrategies();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15), SpecialName]
        void set_RapidLinksStrategies([In] ref Array pVal);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        Array get_FeedLinks();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10), SpecialName]
        void set_FeedLinks([In] ref Array pVal);
    }
}
