/*
 * Immutable pairing of a toolbar group with the dock row and column it was configured with, as
 * built by JTXToolItemManager.
 */
namespace ESRI.ArcGIS.JTXUI
{
    class JTXToolbarGroupDef : IJTXToolbarGroupDef
    {
        private IJTXToolbarGroup m_pToolbar = null;
        private int m_iDockColumn = 0;
        private int m_iDockRow = 0;

        /// <summary>
        /// The constructor takes the row before the column.
        /// </summary>
        public JTXToolbarGroupDef(IJTXToolbarGroup pToolbarGroup, int iDockRow, int iDockColumn)
        {
            m_pToolbar = pToolbarGroup;
            m_iDockColumn = iDockColumn;
            m_iDockRow = iDockRow;
        }

        public IJTXToolbarGroup Item { get { return m_pToolbar; } }
        public int DockRow { get { return m_iDockRow; } }
        public int DockColumn { get { return m_iDockColumn; } }
    }
}
