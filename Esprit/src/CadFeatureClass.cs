/*
 * Wraps a COM CAD feature. Each call is forwarded to the COM object: reading pattern features by
 * count and index, and adding or removing solid ids.
 */
namespace Esprit
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DefaultMember makes Name the member that late-bound callers use when they give no member
    /// name.
    /// </summary>
    [DefaultMember("Name"), ClassInterface(ClassInterfaceType.None), Guid("C573F71A-293A-44FF-87B1-7301139C2E9D"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CadFeatureClass : ICadFeature, CadFeature
    {
        /// <summary>
        /// Pair this count with GetPatternFeatureName, which takes an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern int GetPatternFeatureCount();
        /// <summary>
        /// The name comes back as a BSTR and is converted to a managed string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern string GetPatternFeatureName([In] int Index);
        /// <summary>
        /// AddSolidId takes a solid id, while RemoveSolidId below takes an Index. The two
        /// parameters have different names and must not be mixed up.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        public virtual extern void AddSolidId([In] int SolidId);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        public virtual extern void RemoveSolidId([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern void RemoveAllSolidIds();
    }
}
