// Stand-in for the host's esriSystem COM classes: the managed objects that ComClassFactory hands out for them.
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;

    /// <summary>A property set: names (case ignored) and their values.</summary>
    public class PropertySetObject : PropertySet, IPropertySet2
    {
        private readonly Dictionary<string, object> m_props = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        public object GetProperty(string Name) { object v; return m_props.TryGetValue(Name, out v) ? v : null; }
        public void SetProperty(string Name, object Value) { m_props[Name] = Value; }
        public void RemoveProperty(string Name) { m_props.Remove(Name); }
        public void GetAllProperties(out object names, out object values) { names = m_props.Keys.ToArray<object>(); values = m_props.Values.ToArray(); }
        public void GetProperties(object names, out object values) { values = ((object[])names).Select(n => GetProperty((string)n)).ToArray(); }
        public void SetProperties(object names, object values) { object[] n = (object[])names, v = (object[])values; for (int i = 0; i < n.Length; i++) SetProperty((string)n[i], v[i]); }
        public bool IsEqual(IPropertySet PropertySet) { object n, v; PropertySet.GetAllProperties(out n, out v); return ((object[])n).Length == m_props.Count && ((object[])n).All(k => Equals(GetProperty((string)k), PropertySet.GetProperty((string)k))); }
        public bool IsEqualNoCase(IPropertySet PropertySet) { return IsEqual(PropertySet); }
        public int Count => m_props.Count;
    }

    /// <summary>A UID: its value (a ProgID or a "{CLSID}") and sub-type.</summary>
    public class UIDObject : UID
    {
        public object Value { get; set; }
        public int SubType { get; set; }
        public void Generate() { Value = Guid.NewGuid().ToString("B").ToUpperInvariant(); }
        public bool Compare(UID otherID) { return string.Equals(Convert.ToString(Value), Convert.ToString(otherID.Value), StringComparison.OrdinalIgnoreCase) && SubType == otherID.SubType; }
    }

    /// <summary>A set of objects, read in the order they were added.</summary>
    public class SetObject : Set
    {
        private readonly List<object> m_items = new List<object>();
        private int m_next;
        public SetObject() { }
        public SetObject(IEnumerable<object> items) { m_items.AddRange(items); }
        public int Count => m_items.Count;
        public void Add(object unk) { if (!m_items.Contains(unk)) m_items.Add(unk); }
        public void Remove(object unk) { m_items.Remove(unk); }
        public void RemoveAll() { m_items.Clear(); }
        public bool Find(object unk) { return m_items.Contains(unk); }
        public object Next() { return m_next < m_items.Count ? m_items[m_next++] : null; }
        public void Reset() { m_next = 0; }
    }

    /// <summary>An array of objects (ArrayClass) or of values (VarArrayClass).</summary>
    public class ArrayObject : Array, IArray2, VarArray
    {
        private readonly List<object> m_items = new List<object>();
        public int Count => m_items.Count;
        public object get_Element(int Index) { return m_items[Index]; }
        public void Add(object unk) { m_items.Add(unk); }
        public void Insert(int Index, object unk) { m_items.Insert(Index, unk); }
        public void Remove(int Index) { m_items.RemoveAt(Index); }
        public void RemoveAll() { m_items.Clear(); }
        public void Replace(int Index, object unk) { m_items[Index] = unk; }
    }

    /// <summary>Creates, one at a time, an object of each class registered in a component category.</summary>
    public class CategoryFactoryObject : CategoryFactory
    {
        private readonly Queue<Type> m_classes = new Queue<Type>();
        public UID CategoryID
        {
            set
            {
                m_classes.Clear();
                IEnumUID clsids = new ComponentCategoryManagerClass().GetComponentsInCategory(value);
                for (UID clsid = clsids.Next(); clsid != null; clsid = clsids.Next())
                {
                    Guid guid = new Guid(Convert.ToString(clsid.Value));
                    // Only types in assemblies already loaded are searched, matched by the GUID of
                    // a non-abstract class, and a registered CLSID with no such type is skipped;
                    // the host's category factory creates the registered COM class instead.
                    Type type = AppDomain.CurrentDomain.GetAssemblies().SelectMany(LoadableTypes).FirstOrDefault(t => t.IsClass && !t.IsAbstract && t.GUID == guid);
                    if (type != null) m_classes.Enqueue(type);
                }
            }
        }
        public object CreateNext() { return m_classes.Count > 0 ? Activator.CreateInstance(m_classes.Dequeue()) : null; }
        private static Type[] LoadableTypes(System.Reflection.Assembly assembly)
        {
            try { return assembly.GetTypes(); }
            catch (System.Reflection.ReflectionTypeLoadException e) { return System.Array.FindAll(e.Types, t => t != null); }
        }
    }

    /// <summary>A stream of bytes in memory, loaded from and saved to files (the workflow core hands it out as it is).</summary>
    public class MemoryBlobStreamObject : MemoryBlobStream
    {
        private byte[] m_data = new byte[0];
        public void SaveToFile(string FileName) { File.WriteAllBytes(FileName, m_data); }
        public void LoadFromFile(string FileName) { m_data = File.ReadAllBytes(FileName); }
        public uint Size { get { return (uint)m_data.Length; } set { System.Array.Resize(ref m_data, (int)value); } }
        /// <summary>
        /// Reading, writing, seeking and the other stream calls throw here, unlike the host's
        /// memory blob stream, which supports them; only the file load, the file save and Size work
        /// on the bytes.
        /// </summary>
        public void RemoteRead(out byte pv, uint cb, out uint pcbRead) { throw new NotSupportedException(); }
        public void RemoteWrite(ref byte pv, uint cb, out uint pcbWritten) { throw new NotSupportedException(); }
        public void RemoteSeek(_LARGE_INTEGER dlibMove, uint dwOrigin, out _ULARGE_INTEGER plibNewPosition) { throw new NotSupportedException(); }
        public void SetSize(_ULARGE_INTEGER libNewSize) { throw new NotSupportedException(); }
        public void RemoteCopyTo(IStream pstm, _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten) { throw new NotSupportedException(); }
        public void Commit(uint grfCommitFlags) { }
        public void Revert() { }
        public void LockRegion(_ULARGE_INTEGER libOffset, _ULARGE_INTEGER cb, uint dwLockType) { throw new NotSupportedException(); }
        public void UnlockRegion(_ULARGE_INTEGER libOffset, _ULARGE_INTEGER cb, uint dwLockType) { throw new NotSupportedException(); }
        public void Stat(out tagSTATSTG pstatstg, uint grfStatFlag) { throw new NotSupportedException(); }
        public void Clone(out IStream ppstm) { throw new NotSupportedException(); }
        public void AttachToMemory(ref byte blobMemory, uint Size, int transferOwnership) { throw new NotSupportedException(); }
        public void ImportFromMemory(ref byte blobMemory, uint Size) { throw new NotSupportedException(); }
        public void Memory(IntPtr blobMemory, out uint Size) { throw new NotSupportedException(); }
    }

    /// <summary>The licence initializer: no product or extension is available, checked out or initialized.</summary>
    public class AoInitializeObject : AoInitialize
    {
        /// <summary>
        /// Every licence query, initialization and checkout reports unavailable, and
        /// InitializedProduct gives 0, whatever licences exist; the host's initializer answers from
        /// the licences it finds.
        /// </summary>
        public esriLicenseStatus IsProductCodeAvailable(esriLicenseProductCode ProductCode) { return esriLicenseStatus.esriLicenseUnavailable; }
        public esriLicenseStatus IsExtensionCodeAvailable(esriLicenseProductCode ProductCode, esriLicenseExtensionCode extensionCode) { return esriLicenseStatus.esriLicenseUnavailable; }
        public esriLicenseStatus Initialize(esriLicenseProductCode ProductCode) { return esriLicenseStatus.esriLicenseUnavailable; }
        public esriLicenseStatus CheckOutExtension(esriLicenseExtensionCode extensionCode) { return esriLicenseStatus.esriLicenseUnavailable; }
        public esriLicenseStatus CheckInExtension(esriLicenseExtensionCode extensionCode) { return esriLicenseStatus.esriLicenseNotInitialized; }
        public void Shutdown() { }
        public esriLicenseProductCode InitializedProduct() { return 0; }
        public bool IsExtensionCheckedOut(esriLicenseExtensionCode extensionCode) { return false; }
    }
}
