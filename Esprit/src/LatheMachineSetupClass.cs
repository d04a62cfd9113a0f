/*
 * Declares the creatable COM class for a lathe machine setup. Creating it with new makes the
 * server object from its Guid. Save and Open pass a file name to that object, and its events are
 * raised through _IMachineSetupEvents.
 */
namespace Esprit {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C3A1153F-E31E-4ACA-A2EF-CCF594919B82")]
    [ComSourceInterfaces("Esprit._IMachineSetupEvents\0\0")]
    [TypeLibType(2)]
    [ComImport()]
    public partial class LatheMachineSetupClass : ILatheMachineSetup, LatheMachineSetup, _IMachineSetupEvents_Event {
        
        /// <summary>
        /// Each extern InternalCall method has no managed body; the runtime forwards the call to
        /// the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(211)]
        public virtual extern void Save([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(212)]
        public virtual extern void Open([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
    }
}
