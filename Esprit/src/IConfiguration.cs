/*
 * Declares the COM interface for reading and writing the directories the native application uses
 * per file type. It also persists the current settings as user defaults. Strings cross the
 * boundary as BSTRs. The declaration order fixes the vtable slots.
 */
namespace Esprit
{
    using System;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("51E3AF7E-C263-4C68-8934-C002281B1013")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IConfiguration
    {
        
        /// <summary>
        /// The file type selects which directory entry is written, and the path is sent as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void SetFileDirectory(
                        [In()]
                        EspritConstants.espFileType FileType, 
                        [In()]
                        [MarshalAs(UnmanagedType.BStr)]
                        string DirectoryPath);

        /// <summary>
        /// FileLocationType is optional. When a C# caller omits it, Type.Missing is sent, which COM
        /// sees as a missing-parameter VARIANT. The result comes back as a BSTR converted to a .NET
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return : MarshalAs(UnmanagedType.BStr)]
        string GetFileDirectory(
                        [In()]
                        EspritConstants.espFileType FileType, 
                        [In()]
                        [Optional()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object FileLocationType);

        /// <summary>
        /// Takes no arguments, so it acts on whatever state the earlier set calls left in the
        /// native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(79)]
        void SaveAsUserDefault();
    }
}
