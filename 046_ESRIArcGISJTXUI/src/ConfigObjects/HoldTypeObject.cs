/*
 * Represents one hold type as a tree node with the standard toolbar. The node can be deleted and
 * copied, and copy and export serialize the hold type under the JTXHoldType type name. Invoke
 * opens the hold-type dialog on it and refreshes this node when the dialog returns OK.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Configuration-tree node for one hold type. Invoke renames it; it can be deleted, copied and exported.
    /// </summary>
    internal class HoldTypeObject : BaseObject
    {
        internal static string[] FIELD_NAMES = new string[] { Resources.NameColumn };
        /// <summary>
        /// Serialize writes this name alongside the object, and a folder passes its child type name
        /// when it imports.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXHoldType";

        private IJTXHoldType m_HoldType;
        private IJTXConfigManagerDatabase m_db;

        public HoldTypeObject(IJTXConfigManagerDatabase configManDB, IJTXHoldType holdType)
        {
            m_HoldType = holdType;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_canCopy = true;
            m_copyObject = m_HoldType;
            // m_copyObject and m_type together make the node serializable, because m_canCopy is
            // true.
            m_type = EXPORT_TYPE;
            m_icon = Resources.HoldTypesFolder16;
        }

        public override string Text
        {
            get { return m_HoldType.Name; }
        }

        public override void Invoke()
        {
            if (new Dialogs.frmHoldType(m_db.Database).EditHoldType(m_HoldType) == System.Windows.Forms.DialogResult.OK)
            {
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            ((IJTXConfigurationEdit)m_db.Database.ConfigurationManager).DeleteHoldType(m_HoldType.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get { return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] { new JTXConfigAttribute(FIELD_NAMES[0], m_HoldType.Name) }); }
        }
    }
}
