/*
 * Wraps a COM CAD file object. Each call reads its solid ids or asks the COM side to restore or
 * update the file.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("A0DBF3E5-9BA6-46D2-9C43-7510131D6071"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CadFileClass : ICadFile, CadFile
    {
        /// <summary>
        /// IncludeChildren crosses as a VARIANT_BOOL. The ids come back as an untyped Array, so the
        /// caller must cast each element.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array get_SolidIds([In] bool IncludeChildren);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        public virtual extern void Restore();
        /// <summary>
        /// Update takes no arguments, so any input comes from state already set on the COM object.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Update();
    }
}
