// Stand-in for the host's COM class factory. Under Mono there is no COM runtime: `new` of a [ComImport] class asks
// Mono's ExtensibleClassFactory for the class's object-creation callback, which it keeps in its private static table
// `hashtable`, keyed by the class's Type. Each stand-in assembly registers, from its module initializer, a managed
// implementation for each COM class that a job creates; calls then reach that object through COM interop.
// Where the table does not exist (real COM), nothing is registered.
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    public static class ComClassFactory
    {
        private static readonly Hashtable s_callbacks = (Hashtable)typeof(ExtensibleClassFactory)
            .GetField("hashtable", BindingFlags.NonPublic | BindingFlags.Static)?.GetValue(null);

        /// <summary>Makes `new` of <paramref name="comClass"/> give a COM object whose calls reach <paramref name="create"/>'s object.</summary>
        public static void Register(Type comClass, Func<object> create)
        {
            if (s_callbacks == null) return;
            lock (s_callbacks.SyncRoot)
                s_callbacks[comClass] = new ObjectCreationDelegate(aggregator => NewComObject(create));
        }

        /// <summary>
        /// The COM object of a new managed object. Mono frees an object's COM wrapper when it finalizes the object, even
        /// while the runtime-callable wrapper that `new` made still holds it (as when a domain unloads), and the wrapper's
        /// release would then reach freed memory: the object is left out of finalization. Mono also keeps a handle of
        /// the new wrapper on the thread that makes it, so it is made on a thread of its own that ends at once.
        /// </summary>
        private static IntPtr NewComObject(Func<object> create)
        {
            IntPtr unknown = IntPtr.Zero;
            var thread = new System.Threading.Thread(() =>
            {
                object managed = create();
                unknown = Marshal.GetIUnknownForObject(managed);
                GC.SuppressFinalize(managed);
            });
            thread.Start();
            thread.Join();
            return unknown;
        }

        /// <summary>The managed object behind a COM object that this factory made (or the object itself).</summary>
        public static object Unwrap(object comObject)
        {
            if (comObject == null || !Marshal.IsComObject(comObject)) return comObject;
            IntPtr unknown = Marshal.GetIUnknownForObject(comObject);
            try { return Marshal.GetObjectForIUnknown(unknown); }
            finally { Marshal.Release(unknown); }
        }

        [ModuleInitializer]
        internal static void RegisterSystemClasses()
        {
            Register(typeof(AoInitializeClass), () => new AoInitializeObject());
            Register(typeof(PropertySetClass), () => new PropertySetObject());
            Register(typeof(UIDClass), () => new UIDObject());
            Register(typeof(SetClass), () => new SetObject());
            Register(typeof(ArrayClass), () => new ArrayObject());
            Register(typeof(VarArrayClass), () => new ArrayObject());
            Register(typeof(CategoryFactoryClass), () => new CategoryFactoryObject());
        }
    }
}
