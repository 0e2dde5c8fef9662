using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// What is being copied: the full names of the objects, by which they are found in the tree again.
    /// </summary>
    class CopyInformation
    {
        private readonly List<string> m_names = new List<string>();

        public void AddObjects(List<IJTXConfigObject> objects)
        {
            foreach (IJTXConfigObject obj in objects)
            {
                if (!m_names.Contains(obj.FullName))
                    m_names.Add(obj.FullName);
            }
        }

        public List<string> ObjectNames
        {
            get { return m_names; }
        }
    }
}
