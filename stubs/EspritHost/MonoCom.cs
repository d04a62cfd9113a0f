// Stand-in for the CAM host program (part of stubs/EspritHost): with no COM on Mono, this makes the
// stand-in host objects and the coclasses the add-in creates with New into COM objects to the runtime.
namespace EspritHost
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;

    static class MonoCom
    {
        [DllImport("__Internal")]
        static extern void mono_add_internal_call(string name, IntPtr method);

        delegate void Constructor(IntPtr self);
        static readonly Constructor NoOp = self => { };

        static Hashtable Factories => (Hashtable)typeof(ExtensibleClassFactory)
            .GetField("hashtable", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);

        /// <summary>
        /// For each stand-in of the assembly that derives from an interop coclass: a no-op for the
        /// coclass's constructor (an internal call Mono can't resolve) and the stand-in's creation
        /// callback, the entry RegisterObjectCreationCallback would make from its static constructor.
        /// Runs once, before any stand-in is made.
        /// </summary>
        public static void RegisterStandIns(Assembly standIns)
        {
            foreach (Type type in standIns.GetTypes())
            {
                if (type.BaseType == null || !type.BaseType.IsImport || Factories.ContainsKey(type)) continue;
                mono_add_internal_call(type.BaseType.FullName + "::.ctor", Marshal.GetFunctionPointerForDelegate(NoOp));
                Factories[type] = new ObjectCreationDelegate(outer => Marshal.GetIUnknownForObject(new object()));
            }
        }

        /// <summary>
        /// The class-factory entry for a coclass the add-in creates with New: its calls go to the
        /// managed object that make returns.
        /// </summary>
        public static void Factory(Type coclass, Func<object> make)
        {
            Factories[coclass] = new ObjectCreationDelegate(outer => Marshal.GetIUnknownForObject(make()));
        }
    }
}
