/*
 * Gives the add-in read access to the host's custom properties: a collection with an element count
 * and an indexer, and a single property with its name, type, visibility and a writable value. Each
 * member is declared on the I-interface and again as a virtual extern on its implementing class
 * with the same DispId, so a call through either reaches the same host member. The runtime
 * supplies every accessor, so nothing here holds state.
 */
#pragma warning disable 1591

namespace EspritProperties
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritConstants;

    // Members of this type library that only the add-in uses and that the I-interfaces were written out without, added to each I-interface and to the classes that implement it.

    public partial interface ICustomProperties
    {
        [DispId(44160)]
        int Count { [DispId(44160), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// DispId 0 makes this the default member, and IndexerName gives the C# indexer the name
        /// Item so it matches the COM member. The object argument crosses as a VARIANT, so the host
        /// decides which kinds of index it accepts.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        CustomProperty this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial interface ICustomProperty
    {
        [DispId(33280)]
        string Name { [DispId(33280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Value is untyped, so check its runtime type before casting. An assigned value goes back
        /// to the host through the setter.
        /// </summary>
        [DispId(33281)]
        object Value { [DispId(33281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(33282)]
        bool Visible { [DispId(33282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(33283)]
        espPropertyType VariableType { [DispId(33283), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class CustomPropertiesClass
    {
        [DispId(44160)]
        public virtual extern int Count { [DispId(44160), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(0), IndexerName("Item")]
        public virtual extern CustomProperty this[object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    public partial class CustomPropertyClass
    {
        [DispId(33280)]
        public virtual extern string Name { [DispId(33280), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(33281)]
        public virtual extern object Value { [DispId(33281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33281), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(33282)]
        public virtual extern bool Visible { [DispId(33282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(33282), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(33283)]
        public virtual extern espPropertyType VariableType { [DispId(33283), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
