/*
 * Reads the UI configuration XML and builds toolbar definitions from each TOOLBAR element under
 * JTXUICONFIG/TOOLBARS. Each element either loads a toolbar type from an assembly file or the GAC,
 * or is parsed into a JTXToolBarGroup from its own XML. Each one that loads is wrapped with its
 * dock row and column. The first resulting definition becomes the main menu and the rest become
 * the toolbars.
 */
using System;
using System.Collections.Generic;
using System.Xml.XPath;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    class JTXToolItemManager
    {
        private IJTXApplication m_pApplication = null;
        private IJTXToolbarGroupDef m_menuBar = null;
        private List<IJTXToolbarGroupDef> m_toolBars = null;

        public JTXToolItemManager(IJTXApplication ipApplication)
        {
            m_pApplication = ipApplication;
        }

        public void LoadXMLConfiguration(string strXMLConfigurationFile)
        {
            System.Xml.XmlTextReader tr = new System.Xml.XmlTextReader(strXMLConfigurationFile);
            tr.XmlResolver = null;
            XPathDocument xpd = new XPathDocument(tr);
            XPathNavigator nav = xpd.CreateNavigator();

            // The leading // matches JTXUICONFIG at any depth, and nodes come back in document
            // order.
            XPathNodeIterator nodesIterator = nav.Select("//JTXUICONFIG/TOOLBARS/TOOLBAR");
            List<IJTXToolbarGroupDef> toolbarGroups = ReadToolbarsFromConfiguration(nodesIterator);

            // Elements that fail to load are dropped before this split, so the first one that does
            // load becomes the menu. With none, MainMenu stays null and the toolbar list is empty.
            if (toolbarGroups.Count > 0)
            {
                m_menuBar = toolbarGroups[0];
                toolbarGroups.RemoveAt(0);

                m_toolBars = toolbarGroups;
            }
            else
                m_toolBars = new List<IJTXToolbarGroupDef>();
        }

        public IJTXToolbarGroupDef MainMenu
        {
            get { return m_menuBar; }
        }

        /// <summary>
        /// LoadXMLConfiguration must run first; until then m_toolBars is null.
        /// </summary>
        public int ToolbarCount
        {
            get { return m_toolBars.Count; }
        }

        public IJTXToolbarGroupDef GetToolbar(int index)
        {
            return m_toolBars[index];
        }

        private List<IJTXToolbarGroupDef> ReadToolbarsFromConfiguration(XPathNodeIterator xpathNode)
        {
            List<IJTXToolbarGroupDef> list = new List<IJTXToolbarGroupDef>();

            while (xpathNode.MoveNext())
            {
                XPathNavigator node = xpathNode.Current;
                string strName = node.GetAttribute("name", "");
                string strConfigType = node.GetAttribute("config", "");
                string strDockRow = node.GetAttribute("dock_row", "");
                string strDockColumn = node.GetAttribute("dock_column", "");

                // Missing or unparsable dock values fall back to 0, since TryParse sets its out
                // value to 0 on failure.
                Int32 iRow = 0;
                Int32 iColumn = 0;

                if (strDockRow != "")
                    Int32.TryParse(strDockRow, out iRow);
                if (strDockColumn != "")
                    Int32.TryParse(strDockColumn, out iColumn);

                IJTXToolbarGroup toolbar = null;

                // An assembly_source_type other than file or gac leaves toolbarOb null. A loaded
                // object that is not an IJTXToolbarGroup is also skipped, so neither case adds a
                // definition.
                if (strConfigType == "dll")
                {
                    string strAssemblySourceType = node.GetAttribute("assembly_source_type", "");
                    string strAssemblySource = node.GetAttribute("assembly_source", "");
                    string strTypename = node.GetAttribute("view_class_name", "");

                    object toolbarOb = null;

                    // restore current directory back to working directory
                    if (m_pApplication != null)
                        ((IJTXApplicationAdmin)m_pApplication).RestoreWorkingDir();

                    // load assembly from file or gac
                    if (strAssemblySourceType == "file")
                        toolbarOb = ReflectionUtilities.LoadAssemblyFromFile(strAssemblySource, strTypename);
                    else if (strAssemblySourceType == "gac")
                        toolbarOb = ReflectionUtilities.LoadAssemblyFromGAC(strAssemblySource, strTypename);

                    if (toolbarOb is IJTXToolbarGroup)
                    {
                        toolbar = (IJTXToolbarGroup)toolbarOb;
                        toolbar.Attach(m_pApplication);
                    }
                }
                else
                {
                    // Non-dll toolbars are built from their own outer XML. The group is attached
                    // before parsing so that nested dll items receive the application.
                    string strToolbarItemXml = node.OuterXml;

                    JTXToolBarGroup childGroup = new JTXToolBarGroup();
                    childGroup.Attach(m_pApplication);
                    childGroup.PopulateFromXML(strToolbarItemXml);

                    toolbar = childGroup;
                }

                if (toolbar != null)
                    list.Add(new JTXToolbarGroupDef(toolbar, iRow, iColumn));
            }

            return list;
        }
    }
}
