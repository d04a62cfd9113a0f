/*
 * Declares the COM interface for positioning a docking bar. It can be moved with any subset of its
 * bounds, docked at an enumerated position, or floated at given coordinates. Note that Move takes
 * left before top, while Float takes top before left. The declaration order fixes the vtable
 * slots.
 */
namespace Esprit
{
    using System;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("8F303B81-3247-491D-90B0-6E41FB3FEA62")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IDockingBar
    {
        
        /// <summary>
        /// All four bounds are optional VARIANTs. A C# caller that omits one sends Type.Missing,
        /// which COM sees as a missing parameter, so only the supplied values are passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Move(
                        [In()]
                        [Optional()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Left, 
                        [In()]
                        [Optional()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Top, 
                        [In()]
                        [Optional()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Width, 
                        [In()]
                        [Optional()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Height);

        /// <summary>
        /// The enum value chooses the dock position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void Dock(
                        [In()]
                        EspritConstants.espToolBarPosition DockLocation);

        /// <summary>
        /// The coordinates are plain ints in top, left order, the reverse of Move's argument order,
        /// so positional calls must not be copied between the two methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void Float(
                        [In()]
                        int Top, 
                        [In()]
                        int Left);
    }
}
