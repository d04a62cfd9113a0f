/*
 * Mirrors a native record holding an enum, an Operation interface pointer, two ints and a BSTR;
 * Pack=4 caps field alignment at 4 bytes, and the interface and string fields make the marshaler
 * convert the struct rather than copy it.
 */
using System;
using System.Runtime.InteropServices;

namespace Esprit
{

    
    
    [Guid("B9E3DDD0-1EB3-11D6-8330-0090275C8BEC")]
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct ESPSYNCNODE
    {
        
        
        public espSyncPlacement SyncPlacement;
        
        [MarshalAs(UnmanagedType.Interface)]
        public Operation pIOperation;
        
        public int ProgramIndex;
        
        public int ElementIndex;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string SubString;
    }
}
