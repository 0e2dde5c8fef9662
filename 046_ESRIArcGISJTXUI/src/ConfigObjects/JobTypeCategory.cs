/*
 * Grouping node for job types that share one category. It shows the category string as its text
 * with a folder icon, offers only an Add command, and reuses JobTypeObject's column names for its
 * children. Children arrive from outside through AddChild, and Refresh does nothing, so this node
 * never reloads them itself.
 */
using System.Collections.Generic;

using ESRI.ArcGIS.JTX.CommonUtilities;

using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobTypeCategory : BaseObject
    {
        IJTXConfigManagerDatabase m_db;

        public JobTypeCategory(IJTXConfigManagerDatabase database,
            string category)
        {
            m_db = database;
            m_text = category;
            m_icon = Properties.Resources.Folder16;
        }

        #region IJTXConfigObject Members

        public override IJTXToolbarGroup ContextMenu
        {
            get
            {
                // A new toolbar holding a single AddCommand is built on every read of ContextMenu.
                return new BasicToolbar("", new IJTXToolbarItem[] { 
                                                            new AddCommand()
                                                        });
                  
            }
        }

        public override List<string> ChildAttributeNames
        {
            get
            {
                // Copies the static array into a new list, so a caller that edits the list leaves
                // JobTypeObject.FIELD_NAMES unchanged.
                return new List<string>(JobTypeObject.FIELD_NAMES);
            }
        }

        #endregion

        #region IJTXConfigObject Members


        /// <summary>
        /// Empty because this node keeps no query to repeat; its children change only through
        /// AddChild.
        /// </summary>
        public override void Refresh()
        {
        }

        #endregion

        /// <summary>
        /// Adds a child job type object to this category.
        /// </summary>
        /// <param name="configObject"></param>
        public void AddChild(IJTXConfigObject configObject)
        {
            m_children.Add(configObject);
        }
    }
}
