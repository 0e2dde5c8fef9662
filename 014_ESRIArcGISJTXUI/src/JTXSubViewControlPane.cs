/*
 * Wraps one dockable control pane so callers can read and change its pin, visibility, lock, flyout
 * size and hosted control. Settings persist in the pane's Tag, either as a plain config XML string
 * or as a dictionary with LOCKED and CONFIGXML entries. The lock flag is cached in m_bLocked,
 * which is read from Tag when the wrapper is built and written back on each Locked set. Locking
 * also closes the pane.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using Infragistics.Win.UltraWinDock;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    class JTXSubViewControlPane : JTXSubViewPane, IJTXSubViewControlPane2
    {
        private const string LOCKED = "LOCKED";
        private const string CONFIGXML = "CONFIGXML";

        /// <summary>
        /// Nullable because the value read back from Tag uses an as-cast, which yields null when
        /// the stored object is not a bool; in that case Locked reports false.
        /// </summary>
        private bool? m_bLocked = false;

        internal JTXSubViewControlPane(DockableControlPane controlPane)
            : base(controlPane)
        {
            // if cp has no control, it's a special LOCKED cp
            if (null == controlPane.Control)
            {
                m_bLocked = true;
                return;
            }

            // get LOCKED status, if it's a panel
            if (m_pane.Tag is Dictionary<string, object>)
            {
                Dictionary<string, object> ht = (Dictionary<string, object>)m_pane.Tag;
                if (ht.ContainsKey(LOCKED))
                    m_bLocked = ht[LOCKED] as bool?;
            }
        }

        #region IJTXSubViewControlPane2 members

        public string ConfigXML
        {
            get
            {
                // A string Tag is returned whole as the config. A dictionary Tag yields its
                // CONFIGXML entry, or null when that entry is missing or not a string. Anything
                // else yields null.
                if (m_pane.Tag is string)
                    return (string)m_pane.Tag;
                else if (m_pane.Tag is Dictionary<string, object>)
                {
                    Dictionary<string, object> ht = (Dictionary<string, object>)m_pane.Tag;
                    if (ht.ContainsKey(CONFIGXML))
                        return ht[CONFIGXML] as string;
                }

                return null;
            }
            set
            {
                // Writing goes through StoreSetting, so a string Tag is replaced by a dictionary
                // holding only this value.
                StoreSetting(CONFIGXML, value);
            }
        }

        public bool Pinned
        {
            get
            {
                return ((DockableControlPane)m_pane).Pinned;
            }
            set
            {
                ((DockableControlPane)m_pane).Pinned = value;
            }
        }

        public bool Visible
        {
            get
            {
                return !((DockableControlPane)m_pane).Closed;
            }
            set
            {
                ((DockableControlPane)m_pane).Closed = !value;
            }
        }

        public bool Locked
        {
            get
            {
                if (m_bLocked == null || !m_bLocked.HasValue)
                    return false;
                else
                    return m_bLocked.Value;
            }
            // Unlocking is ignored while the pane hosts no control, which is the state where
            // Initialized is false, so such a pane stays locked. Locking closes the pane before
            // the flag is cached and written to Tag.
            set
            {
                // it's not initialized yet
                if (value == false &&
                    m_pane is DockableControlPane &&
                    ((DockableControlPane)m_pane).Control == null)
                    return;

                // hide it if it becomes LOCKED
                if (value == true)
                    Visible = false;

                // store status
                m_bLocked = value;
                StoreSetting(LOCKED, value);
            }
        }

        public bool Initialized
        {
            get
            {
                // Group panes and other non-control panes always count as initialized; a control
                // pane counts only once it hosts a control.
                return !(m_pane is DockableControlPane) || ((DockableControlPane)m_pane).Control != null;
            }
        }

        public Size Size
        {
            get
            {
                return ((DockableControlPane)m_pane).FlyoutSize;
            }
            set
            {
                ((DockableControlPane)m_pane).FlyoutSize = value;
            }
        }

        public string ClassName
        {
            get
            {
                String viewClassName = "";

                DockableControlPane dckControlPane = (DockableControlPane)m_pane;

                // everything is in pod, easy
                if (dckControlPane.Control != null)
                    return dckControlPane.Control.GetType().FullName;

                // Without a hosted control, the name is the view_class_name attribute of the first
                // node read from the config XML; an empty or null config gives an empty string.
                string strConfigXml = this.ConfigXML;
                if (!string.IsNullOrEmpty(strConfigXml))
                {
                    System.Xml.XmlTextReader xmlTextReader = new System.Xml.XmlTextReader(TextUtilities.ConvertUTF8StringToStream(strConfigXml));
                    xmlTextReader.XmlResolver = null;

                    // create an xmldoc
                    using (System.Xml.XmlReader xmlReader = xmlTextReader)
                    {
                        // parse xml
                        xmlReader.Read();
                        xmlReader.MoveToElement();

                        // get view class name
                        viewClassName = xmlReader.GetAttribute("view_class_name", "");
                    }
                }

                return viewClassName;
            }
        }

        public System.Windows.Forms.Control Panel
        {
            get
            {
                DockableControlPane xPane = m_pane as DockableControlPane;
                // Returns null when the wrapped pane is not a control pane; the setter likewise
                // does nothing in that case.
                return xPane == null ? null : xPane.Control;
            }
            set
            {
                DockableControlPane xPane = m_pane as DockableControlPane;
                if (xPane != null)
                    xPane.Control = value;
            }
        }

        public void ReloadTextAndIcon()
        {
            DockableControlPane xPane = m_pane as DockableControlPane;
            // Only hosted controls implementing IJTXJobPanel supply text. The tab image changes
            // only when the panel has an icon, so a null icon keeps the current image.
            if (xPane != null && xPane.Control != null)
            {
                if (xPane.Control is IJTXJobPanel)
                {
                    IJTXJobPanel iJTXJobPanel = (IJTXJobPanel)xPane.Control;
                    xPane.Text = iJTXJobPanel.Title;
                    xPane.TextTab = iJTXJobPanel.Caption;
                    if (iJTXJobPanel.Icon != null)
                        xPane.Settings.TabAppearance.Image = iJTXJobPanel.Icon;
                }
            }
        }

        #endregion

        /// <summary>
        /// Adds or overwrites the named entry in the Tag dictionary. A Tag that is not a
        /// dictionary, including a config string, is first replaced by a new empty one.
        /// </summary>
        private void StoreSetting(string settingName, object value)
        {
            Dictionary<string, object> ht;
            if (m_pane.Tag is Dictionary<string, object>)
                ht = m_pane.Tag as Dictionary<string, object>;
            else
            {
                ht = new Dictionary<string, object>();
                m_pane.Tag = ht;
            }

            if (!ht.ContainsKey(settingName))
                ht.Add(settingName, value);
            else
                ht[settingName] = value;
        }
    }
}
