/*
 * Shows each table relationship of a configuration database as a tree node that can be copied and
 * deleted, and groups these nodes under a folder that builds one node per relationship in the
 * configuration's set. A node shows the relationship's name and reports its name, table and
 * cardinality as attributes. Double-clicking reads the relationship again by table name and opens
 * an edit dialog, and the new copy is kept only when the dialog returns OK. Deleting removes the
 * relationship by table name through the configuration edit interface, and disposing releases the
 * wrapped COM object.
 */
using System;

using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.Framework;

using ESRI.ArcGIS.Geodatabase;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Commands;

using ESRI.ArcGIS.JTXUI.JTXShared;

using ESRI.ArcGIS.JTX.Utilities;

using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;

using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.JTX.CommonUtilities;

using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTX.Forms;



namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
	internal class ExtendedPropertyTableObject : BaseObject
	{
		/// <summary>
		/// Column headers for the three attributes, in the same order as the Attributes list; the
		/// folder also uses them as its child field names.
		/// </summary>
		internal static string[] FIELD_NAMES = 
			{
				JTXResource.NameColumn,
				JTXResource.TableColumn,
				JTXResource.CardinalityColumn
			};
		/// <summary>
		/// The folder uses this type tag as its child object type.
		/// </summary>
		internal static string EXPORT_TYPE = "JTXTableRelationship";
		ESRI.ArcGIS.JTX.IJTXTableRelationship m_ExtendedPropertyTable;
		IJTXConfigManagerDatabase m_db;

		public ExtendedPropertyTableObject(IJTXConfigManagerDatabase configManDB, ESRI.ArcGIS.JTX.IJTXTableRelationship ExtendedPropertyTable)
		{
			m_ExtendedPropertyTable = ExtendedPropertyTable;
			m_db = configManDB;
			m_contextMenu = new StandardToolbar	();
			m_canDelete = true;
			m_icon = JTXResource.TableOpen16;
			// The wrapped relationship is the object handed over for copying, and it is set again
			// whenever an edit replaces the relationship.
			m_copyObject = m_ExtendedPropertyTable;
			m_type = EXPORT_TYPE;
			m_canCopy = true;
		}

		public override string Text
		{
			get { return m_ExtendedPropertyTable.Name; }
		}

		public override void Invoke()
		{
			frmTableRel form = new frmTableRel();
			IJTXConfiguration2 config = (IJTXConfiguration2)m_db.Database.ConfigurationManager;
			// The relationship is read again by table name; if it is gone, an error naming this
			// node is shown and no dialog opens.
			IJTXTableRelationship tableRel = config.GetTableRelationship(m_ExtendedPropertyTable.TableName);

			if (tableRel == null)
			{
				MessageBox.Show(String.Format(JTXResource.ItemNotFound, Text), JTXResource.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
			}

			DialogResult result = form.ShowDialog(m_db.Database, tableRel);
			if (result == System.Windows.Forms.DialogResult.OK)
			{
				// Only an OK result swaps in the re-read relationship and refreshes the node; any
				// other result keeps the old one.
				m_ExtendedPropertyTable = tableRel;
				m_copyObject = m_ExtendedPropertyTable;

				m_configApp.RefreshObject(this);
			}
		}

        public override void Delete ()
        {
          IJTXConfigurationEdit2 configEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit2;
          // Removal is keyed by the table name, not by the displayed name.
          configEdit.RemoveTableRelationship(m_ExtendedPropertyTable.TableName);
        }

		public override List<IJTXConfigAttribute> Attributes
		{
			get
			{
				// The cardinality shows the one-to-one label only for esriRelCardinalityOneToOne;
				// every other value gets the one-to-many label.
				return new List<IJTXConfigAttribute>(
					new IJTXConfigAttribute[]
					{
						new JTXConfigAttribute(FIELD_NAMES[0], m_ExtendedPropertyTable.Name),             
						new JTXConfigAttribute(FIELD_NAMES[1], m_ExtendedPropertyTable.TableName),
						new JTXConfigAttribute(FIELD_NAMES[2], m_ExtendedPropertyTable.Cardinality == esriRelCardinality.esriRelCardinalityOneToOne ? JTXResource.CardinalityLabelOneToOne : JTXResource.CardinalityLabelOneToMany)
					});
			}
		}

		protected override void Dispose(bool disposing)
		{
			// Releases the COM reference to the wrapped relationship; the disposing flag is not
			// checked.
			if (m_ExtendedPropertyTable != null)
				Marshal.ReleaseComObject(m_ExtendedPropertyTable);
		}
	}

    class ExtendedPropertyTablesFolder : BaseFolder
    {
        public ExtendedPropertyTablesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = ExtendedPropertyTableObject.EXPORT_TYPE;
            m_childFieldNames = ExtendedPropertyTableObject.FIELD_NAMES;

            LoadExtendedPropertyTables();

            m_text = JTXResource.ExtendedPropertiesFolder;
            m_icon = JTXResource.ExtendedPropertiesFolder16;
        }

        private void LoadExtendedPropertyTables()
        {
            ClearChildren();

            // The hard cast throws if the manager is not IJTXConfiguration2; one node is then
            // added for each index of the relationship set, each given g.
            IJTXConfiguration2 config = (IJTXConfiguration2)g.Database.ConfigurationManager;
            IJTXTableRelationshipSet tableRelSet = config.TableRelationships;
            for (int i = 0; i < tableRelSet.Count; i++)
            {
                IJTXTableRelationship tableRel = tableRelSet[i];
                m_children.Add(new ExtendedPropertyTableObject(g, tableRel));
            }
        }

        public override void Refresh()
        {
            LoadExtendedPropertyTables();
        }
    }
}
