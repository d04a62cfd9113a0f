/*
 * Wraps a COM configuration object. Directories are read and set per file type, and the current
 * settings can be saved as the user default.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("1D4AE12B-F544-41DB-A1A5-D23D78E5C818"), ComImport]
    public class ConfigurationClass : IConfiguration, Configuration
    {
        /// <summary>
        /// FileLocationType is Optional. If it is left out, the runtime passes Type.Missing. The
        /// directory comes back as a BSTR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetFileDirectory([In] EspritConstants.espFileType FileType, [In, MarshalAs(UnmanagedType.Struct), Optional] object FileLocationType);
        /// <summary>
        /// DirectoryPath is marshalled as a BSTR and stored against the given espFileType.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern void SetFileDirectory([In] EspritConstants.espFileType FileType, [In, MarshalAs(UnmanagedType.BStr)] string DirectoryPath);
        /// <summary>
        /// Saving takes no arguments, so it stores whatever the COM object holds at the time of the
        /// call.
        /// </summary>
        [DispId(79), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveAsUserDefault();
    }
}
