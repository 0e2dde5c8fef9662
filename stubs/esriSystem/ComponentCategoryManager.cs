// Stand-in for the host's component category manager: the classes registered under a category.
namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>The classes registered in a component category (under the category's CATID, see ADF.CATIDs).</summary>
    [System.Runtime.InteropServices.CoClass(typeof(ComponentCategoryManagerClass))] public interface ComponentCategoryManager : IComponentCategoryInfo { }
    public class ComponentCategoryManagerClass : ComponentCategoryManager
    {
        public IEnumUID GetComponentsInCategory(UID pCategoryID)
        {
            UIDList list = new UIDList();
            using (Microsoft.Win32.RegistryKey clsids = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID"))
                foreach (string clsid in clsids?.GetSubKeyNames() ?? new string[0])
                    using (Microsoft.Win32.RegistryKey cat = clsids.OpenSubKey(clsid + @"\Implemented Categories\" + System.Convert.ToString(pCategoryID.Value)))
                        if (cat != null) list.Add(new UIDClass { Value = clsid });
            return list;
        }
        private class UIDList : System.Collections.Generic.List<UID>, IEnumUID
        {
            private int m_next;
            public UID Next() { return m_next < Count ? this[m_next++] : null; }
            public void Reset() { m_next = 0; }
        }
    }
}
