/*
 * Groups reports under one segment of a report hierarchy path. It holds no data of its own and is
 * filled by ReportsFolder through AddChild. Refreshing it therefore hands the work up to the
 * nearest ancestor that is not a ReportSubFolder.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class ReportSubFolder : BaseObject
    {
        IJTXConfigManagerDatabase m_db;

        public ReportSubFolder(IJTXConfigManagerDatabase database, string folderName)
        {
            m_db = database;
            m_text = folderName;
            m_icon = m_icon = Properties.Resources.ReportFolder16;
            // Child columns use the report Name and Description headings.
            m_childAttributes = new List<string>(ReportObject.FIELD_NAMES);

        }

        public void AddChild(IJTXConfigObject configObject)
        {
            m_children.Add(configObject);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Shows the folder name under the Name column, with an empty description.
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[] {new JTXConfigAttribute(ReportObject.FIELD_NAMES[0], this.m_text),
                        new JTXConfigAttribute(ReportObject.FIELD_NAMES[1],"" )});
            }
        }

        public override ESRI.ArcGIS.JTXUI.IJTXToolbarGroup ContextMenu
        {
            get
            {
                IJTXToolbarItem[] toolbarItems =
                new IJTXToolbarItem[]
                {
                     new ESRI.ArcGIS.JTXUI.Commands.AddCommand()
                   
                };
                // Offers add only.
                return new JTXUI.Commands.BasicToolbar("", toolbarItems, new bool[] {false }, null); 
            }
        }
        
        public override void Refresh()
        {
            // Recurses upward through nested subfolders. For a path A/B, refreshing B calls A's
            // Refresh, which asks the application to refresh A's parent, the first node that is
            // not a ReportSubFolder.
            IJTXConfigObject parent=m_configApp.GetParent(this);
            if (parent is ReportSubFolder)
            {
                parent.Refresh();
            }
            else
            {
                m_configApp.RefreshObject(parent);
            }
        }


    }
}
