/*
 * Mutable holder that JTXToolBarGroup.GetItem fills with one item and its start-group and
 * show-text flags; both flags default to false and the item to null.
 */
namespace ESRI.ArcGIS.JTXUI
{
    public class JTXToolbarItemDef : IJTXToolbarItemDef
    {
        private IJTXToolbarItem m_pItem = null;
        private bool m_bStartGroup = false;
        private bool m_bShowText = false;

        public IJTXToolbarItem Item
        {
            get { return m_pItem; }
            set { m_pItem = value; }
        }

        public bool StartGroup
        {
            get { return m_bStartGroup; }
            set { m_bStartGroup = value; }
        }

        public bool ShowText
        {
            get { return m_bShowText; }
            set { m_bShowText = value; }
        }
    }
}
