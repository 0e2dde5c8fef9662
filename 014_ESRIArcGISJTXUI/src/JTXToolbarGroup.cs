/*
 * Holds one toolbar or menu group: its name, caption, tooltip, state flags and icon, plus an
 * ordered list of items, each with start-group and show-text flags. Values are read through public
 * getters. They are set only through the explicit IJTXToolbarGroupEdit setters, Add and Remove, or
 * PopulateFromXML. PopulateFromXML fills the group from a TOOLBAR element, loading dll items by
 * type name and recursing into nested groups, which it also adds as items.
 */
using System;
using System.Collections.Generic;
using System.Xml.XPath;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    internal class JTXToolBarGroup : IJTXToolbarGroupEdit
    {
        private IJTXApplication m_pApplication;
        private string m_strName;
        private string m_strCaption;
        private string m_strTooltip;
        private bool m_bChecked;
        private System.Drawing.Image m_pBitmap;
        /// <summary>
        /// m_items, m_startGroups and m_showText are parallel lists: index i in each describes the
        /// same item, and Add and Remove keep their lengths equal.
        /// </summary>
        private List<IJTXToolbarItem> m_items = new List<IJTXToolbarItem>();
        private List<Boolean> m_startGroups = new List<Boolean>();
        private List<Boolean> m_showText = new List<Boolean>();
        private bool m_bVisible = true;
        private bool m_bEnabled = true;

        public int ItemCount
        {
            get { return m_items.Count; }
        }

        /// <summary>
        /// Fills a caller-supplied definition with the item and its two flags at index. A null
        /// definition is ignored, and an index outside the lists throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        public void GetItem(int index, ref IJTXToolbarItemDef itemDef)
        {
            if (itemDef == null) return;
            itemDef.Item = m_items[index];
            itemDef.StartGroup = m_startGroups[index];
            itemDef.ShowText = m_showText[index];
        }

        public void Attach(Object initData)
        {
            // Objects that are not an IJTXApplication are ignored, leaving any earlier application
            // in place.
            if (initData is IJTXApplication)
            {
                m_pApplication = (IJTXApplication) initData;
            }
        }

        public string Name
        {
            get { return m_strName; }
        }

        public string Caption
        {
            get { return m_strCaption; }
        }

        public string ToolTip
        {
            get { return m_strTooltip; }
        }

        public bool Enabled
        {
            get { return m_bEnabled; }
        }

        public bool Visible
        {
            get { return m_bVisible; }
        }

        public bool Checked
        {
            get { return m_bChecked; }
        }

        public System.Drawing.Image Icon
        {
            get { return m_pBitmap; }
        }

        public void Add(IJTXToolbarItem pItem, bool bStartGroup, bool bShowText)
        {
            m_items.Add(pItem);
            m_startGroups.Add(bStartGroup);
            m_showText.Add(bShowText);
        }

        string IJTXToolbarGroupEdit.Name
        {
            set { m_strName = value; }
        }

        public void Remove(int index)
        {
            m_items.RemoveAt(index);
            m_startGroups.RemoveAt(index);
            m_showText.RemoveAt(index);
        }

        string IJTXToolbarGroupEdit.Caption
        {
            set { m_strCaption = value; }
        }

        string IJTXToolbarGroupEdit.ToolTip
        {
            set { m_strTooltip = value; }
        }

        bool IJTXToolbarGroupEdit.Enabled
        {
            set { m_bEnabled = value; }
        }

        bool IJTXToolbarGroupEdit.Visible
        {
            set { m_bVisible = value; }
        }

        bool IJTXToolbarGroupEdit.Checked
        {
            set { m_bChecked = value; }
        }

        System.Drawing.Image IJTXToolbarGroupEdit.Icon
        {
            set { m_pBitmap = value; }
        }

        public void PopulateFromXML(string strXML)
        {
            XPathDocument xpd = new XPathDocument(new System.IO.StringReader(strXML));
            XPathNavigator nav = xpd.CreateNavigator();
            // The string must have a TOOLBAR root element, otherwise this throws; the absolute
            // path matches only the root.
            XPathNodeIterator nodesIterator = nav.Select("/TOOLBAR");
            if (nodesIterator.MoveNext())
            {
                XPathNavigator node = nodesIterator.Current;
                string strName = node.GetAttribute("name", "");
                m_strName = strName;
                m_strCaption = node.GetAttribute("caption", "");
                string strVisible = node.GetAttribute("visible", "");
                // Only a visible attribute equal to FALSE, in any case, hides the group. A missing
                // attribute reads as an empty string and leaves it visible.
                m_bVisible = !strVisible.Equals("FALSE", StringComparison.OrdinalIgnoreCase);
            }
            else
                throw new Exception("XML does not contain correct toolbar tags");

            // Moves from the document root to the TOOLBAR element so that its direct children are
            // enumerated next. Elements other than TOOL and TOOLBAR are skipped.
            nav.MoveToFirstChild();
            nodesIterator = nav.SelectChildren("", "");
            while (nodesIterator.MoveNext())
            {
                XPathNavigator tool = nodesIterator.Current;
                if (tool.Name != "TOOL" && tool.Name != "TOOLBAR")
                    continue;

                string strName = tool.GetAttribute("name", "");
                string strConfigType = tool.GetAttribute("config", "");
                string strType = tool.GetAttribute("type", "");

                string strStartGroup = tool.GetAttribute("group", "");
                string strShowText = tool.GetAttribute("showtext", "");
                // Unlike visible, these flags are case-sensitive: only the exact text true sets
                // them.
                bool bStartGroup = strStartGroup == "true";
                bool bShowText = strShowText == "true";

                IJTXToolbarItem toolItem = null;
                // A dll item whose source type is neither file nor gac, or whose loaded object is
                // not an IJTXToolbarItem, is left null and not added.
                if (strConfigType == "dll")
                {
                    string strAssemblySourceType = tool.GetAttribute("assembly_source_type", "");
                    string strAssemblySource = tool.GetAttribute("assembly_source", "");
                    string strTypename = tool.GetAttribute("view_class_name", "");

                    object toolOb = null;

                    // restore current directory back to working directory
                    if (m_pApplication != null)
                        ((IJTXApplicationAdmin)m_pApplication).RestoreWorkingDir();

                    // load assembly from file or gac
                    if (strAssemblySourceType == "file")
                    {
                        toolOb = ReflectionUtilities.LoadAssemblyFromFile(strAssemblySource, strTypename);
                    }
                    else if (strAssemblySourceType == "gac")
                        toolOb = ReflectionUtilities.LoadAssemblyFromGAC(strAssemblySource, strTypename);

                    if (toolOb is IJTXToolbarItem)
                    {
                        toolItem = (IJTXToolbarItem)toolOb;
                        toolItem.Attach(m_pApplication);
                    }
                }
                else
                {
                    // Any non-dll child becomes a nested group parsed from its outer XML, so it
                    // needs a TOOLBAR root or the recursive call throws. The child is attached
                    // first so that its own dll items and grandchildren receive the application.
                    string strToolbarItemXml = tool.OuterXml;

                    JTXToolBarGroup childGroup = new JTXToolBarGroup();
                    childGroup.Attach(m_pApplication);
                    childGroup.PopulateFromXML(strToolbarItemXml);

                    toolItem = childGroup;
                }

                if (toolItem != null)
                    Add(toolItem, bStartGroup, bShowText);
            }
        }
    }
}
