/*
 * Wraps a COM object with two file operations, Save and Open, each taking a file name marshaled as
 * a BSTR and dispatched under DispId 16 and 17.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{

    
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(2)]
    [Guid("9CAFABA6-1A73-4966-8AAA-F43414FE75B4")]
    [ComImport]
    public class EDM_MachineSetupClass : IEDM_MachineSetup, EDM_MachineSetup
    {
        
        
        /// <summary>
        /// A null FileName reaches COM as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(16)]
        public virtual extern void Save([MarshalAs(UnmanagedType.BStr)] [In] string FileName);

        
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(17)]
        public virtual extern void Open([MarshalAs(UnmanagedType.BStr)] [In] string FileName);
    }
}
