// Stand-in for the host's COM class factory. Under Mono there is no COM runtime: `new` of a [ComImport] class asks
// Mono's ExtensibleClassFactory for the class's object-creation callback, which it keeps in its private static table
// `hashtable`, keyed by the class's Type. Each stand-in assembly registers, from its module initializer, a managed
// implementation for each COM class that a job creates; calls then reach that object through COM interop.
// Where the table does not exist (real COM), nothing is registered.
namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute { }
}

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
                s_callbacks[comClass] = new ObjectCreationDelegate(aggregator => Marshal.GetIUnknownForObject(create()));
        }

        /// <summary>The managed object behind a COM object that this factory made (or the object itself).</summary>
        public static object Unwrap(object comObject)
        {
            return comObject != null && Marshal.IsComObject(comObject) ? Marshal.GetObjectForIUnknown(Marshal.GetIUnknownForObject(comObject)) : comObject;
        }

        /// <summary>The types of an assembly that load.</summary>
        public static Type[] LoadableTypes(Assembly assembly)
        {
            try { return assembly.GetTypes(); }
            catch (ReflectionTypeLoadException e) { return System.Array.FindAll(e.Types, t => t != null); }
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
