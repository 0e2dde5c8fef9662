/*
 * Lays out one group box per auxiliary record and fills it with one editor control per
 * user-visible extended property. It also tracks edits and required fields across all the editors.
 * Callers set the database, add AuxRecordObject entries and then call PopulateControls. That
 * method picks an editor for each property from its display type, loads it with SetPropertyValue
 * and subscribes to its PropertyUpdated event. The handler keeps m_requiredFields holding the
 * required editors that still have no value and marks the panel dirty. Store checks both flags
 * before storing every record.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

//ESRI namespaces

namespace ESRI.ArcGIS.JTXUI.Controls
{
    public partial class CtrlExtendedPropertyPanel : UserControl
    {
        /// <summary>
        /// Supplies the workspace handed to each editor and the log used for failed properties, so
        /// SetDatabase must come before PopulateControls.
        /// </summary>
        private IJTXDatabase m_pDatabase;
        private List<AuxRecordObject> m_pAuxRecords = new List<AuxRecordObject>();
        private object m_pDisplayProperty = "";
        /// <summary>
        /// Holds only the group boxes added by PopulateControls; Clear removes them and Count
        /// reports them.
        /// </summary>
        private List<Control> m_pAddedControls = new List<Control>();
        /// <summary>
        /// Required editors whose value is still undefined. An empty list means all requirements
        /// are met.
        /// </summary>
        private List<IExtendedPropertyControl> m_requiredFields = new List<IExtendedPropertyControl>();
        /// <summary>
        /// Read while populating to enable or disable each group box. Changing it later leaves
        /// existing boxes as they were.
        /// </summary>
        private bool m_bCanUpdate = true;
        private bool m_bDirty = false;
        private bool m_bRequiredFieldsSatisfied = false;

        public CtrlExtendedPropertyPanel()
        {
            InitializeComponent();
            m_requiredFields = new List<IExtendedPropertyControl>();
        }

        public void SetDatabase( IJTXDatabase pDB )
        {
            m_pDatabase = pDB;
            m_bDirty = false;
        }


        public bool CanUpdate
        {
            get { return m_bCanUpdate; }
            set { m_bCanUpdate = value; }
        }

        /// <summary>
        /// Forgets the records and the required list but leaves the existing group boxes on screen;
        /// Clear removes those.
        /// </summary>
        public void ClearAuxRecords()
        {
            m_pAuxRecords.Clear();
            m_requiredFields.Clear();
        }

        public void AddAuxRecord(AuxRecordObject pAuxRecordObj)
        {
            m_pAuxRecords.Add(pAuxRecordObj);
            m_pDisplayProperty = pAuxRecordObj.AuxRecord.DisplayProperty;
        }

        public void Clear()
        {
            this.SuspendLayout();
            for (int i = 0; i < m_pAddedControls.Count; i++)
            {
                Control ctrl = m_pAddedControls[i];
                this.Controls.Remove(ctrl);
            }
            m_pAddedControls.Clear();
            m_requiredFields.Clear();

            this.ResumeLayout();
            m_bDirty = false;
        }

        /// <summary>
        /// Counts group boxes, one per record that showed at least one property, not individual
        /// editors.
        /// </summary>
        public int Count
        {
            get
            {
                return m_pAddedControls.Count;
            }
        }

        public bool Store()
        {
            // Saving is blocked only when there are edits and a required field is empty. With no
            // edits, the records are stored even if requirements are unmet.
            if( m_bDirty && !m_bRequiredFieldsSatisfied)
            {
                MessageBox.Show(Resources.ExtPropFieldsRequiredError, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            try
            {
                // Records are stored in order, so if one throws, the earlier ones are already
                // stored while m_bDirty stays true.
                for (int i = 0; i < m_pAuxRecords.Count; i++)
                {
                    m_pAuxRecords[i].AuxRecord.Store();
                }
                m_bDirty = false;
                return true;
            }
            catch (System.Runtime.InteropServices.COMException ex)
            {
                // Only a COM error with this exact code becomes the InvalidEntry message and a
                // false result. Any other COM error propagates to the caller.
                if (ex.ErrorCode == -2147216083)
                {
                    MessageBox.Show(Resources.InvalidEntry, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else
                {
                    throw;
                }
            }
            catch (Exception ex)
            {
                // Other exceptions show their message and fall through to return false.
                MessageBox.Show(ex.Message);
            }
            return false;
        }

        public bool IsDirty
        {
            get
            {
                return m_bDirty;
            }
        }

        public bool CanSave
        {
            get
            {
                // Any edit since the last load or store allows a save, whether or not required
                // fields are filled.
                return IsDirty;
            }
        }

        public bool RequiredFieldsSatisfied
        {
            get { return m_bRequiredFieldsSatisfied; }
        }

        public void PopulateControls( ICollection<string> propsToDisplay = null  )
        {
            // Removes every child control, not just the tracked group boxes, before rebuilding
            // from m_pAuxRecords.
            this.Controls.Clear();
            m_pAddedControls.Clear();
            m_requiredFields.Clear();

            // y is the top of the next group box in the panel, and y2 is the top of the next
            // editor inside the current box. Both start at 30 pixels.
            int y = 30;
            int y2 = 30;

            for (int cpt = 0; cpt < m_pAuxRecords.Count; cpt++)
            {
                IJTXAuxRecord2 pAuxRecord = m_pAuxRecords[cpt].AuxRecord;
                string strTableCaption = m_pAuxRecords[cpt].TableCaption;

                //JTX PATCH - now use group boxes
                GroupBox pPanelCtrl = new GroupBox();
                pPanelCtrl.Left = 30;
                pPanelCtrl.Top = y;
                pPanelCtrl.Width = this.Width - 60;
                pPanelCtrl.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
                pPanelCtrl.Text = strTableCaption;

                //We need them in the right order - based on display order.
                SortedList<int, int> pItemsSorted = new SortedList<int, int>();

                // Items with displayOrder = -1 will be added at the end
                int hiddenOffset = 1000000;

                //Populate controls
                for (int i = 0; i < pAuxRecord.Count; i++)
                {
                    int displayOrder = pAuxRecord.get_DisplayOrder(i);

                    // Positive orders that collide are bumped to the next free key, so orders 2,
                    // 2, 3 become keys 2, 3, 4 and keep their sequence.
                    if (displayOrder > 0)
                    {
                        while (pItemsSorted.ContainsKey(displayOrder))
                        {
                            displayOrder++;
                        }
                        pItemsSorted.Add(displayOrder, i);
                    }
                    else
                    {
                        // Zero or negative orders get keys from 1000000 upward in field order, so
                        // they sort after any positive order below that value.
                        pItemsSorted.Add(hiddenOffset, i);
                        hiddenOffset++;
                    }
                }

                bool printed = false;
                foreach (int displayOrderSelection in pItemsSorted.Keys)
                {
                    int i = pItemsSorted[displayOrderSelection];
                    // Fields the user may not see are skipped before the filter below is applied.
                    // The cast requires the record to implement IJTXAuxRecord3.
                    if (((IJTXAuxRecord3)pAuxRecord).get_UserVisible(i))
                    {
                        // if a list of properties is provided, only include properties that
                        // are part of the list. This information is provided as a list
                        // containing one displayProperty per extended properties table,
                        // and as a list containing one displayProperty per extentedField to display.
                        if (propsToDisplay != null)
                        {
                            string tableName = m_pAuxRecords[cpt].TableName;
                            // strip schema from string (e.g. test.lst --> lst).
                            tableName = tableName.Substring(tableName.LastIndexOf('.') + 1);
                            // For TableName "test.lst" and property "name", this builds "lst.name"
                            // and the next line builds "test.lst.name". Either entry in
                            // propsToDisplay keeps the field.
                            string fieldName =  tableName+ "." + pAuxRecord.get_PropName(i);
                            string tableNameWithSchema = m_pAuxRecords[cpt].TableName + "." +  pAuxRecord.get_PropName(i);
                            if (!propsToDisplay.Contains(fieldName) && !propsToDisplay.Contains(tableNameWithSchema))
                            {
                                continue;
                            }
                        }
                        printed = true;

                        //Create the appropriate control
                        UserControl ctrl = null;
                        // Auto chooses by data: a date field gets a date editor, a field with a
                        // domain gets a dropdown and anything else gets a text box. A display type
                        // not listed here leaves ctrl null, and the property is skipped.
                        if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeAuto)
                        {
                            if (pAuxRecord.get_DataType(i) == esriFieldType.esriFieldTypeDate)
                            {
                                ctrl = new CtrlDateProperty();
                            }
                            else if (pAuxRecord.get_Domain(i) != "")
                            {
                                ctrl = new CtrlDomainProperty();
                            }
                            else
                            {
                                ctrl = new CtrlTextProperty();
                            }
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDate)
                        {
                            ctrl = new CtrlDateProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeText)
                        {
                            ctrl = new CtrlTextProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDomain)
                        {
                            ctrl = new CtrlDomainProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFile)
                        {
                            ctrl = new CtrlFileProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeGxFile)
                        {
                            ctrl = new CtrlGxFileProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFolder)
                        {
                            ctrl = new CtrlFolderProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeTableList)
                        {
                            ctrl = new CtrlTableListProperty();
                        }
                        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeMultipleTableList)
                        {
                            // The level count equals the number of comma-separated entries in the
                            // display field, so "a,b,c" gives three levels.
                            ctrl = new CtrlMultiLevelTableList(pAuxRecord.get_TableListDisplayField(i).Split(',').Length);
                        }

                        if (ctrl != null)
                        {
                            // Each editor follows its own field's CanUpdate, while the group box
                            // later follows the panel's CanUpdate.
                            ctrl.Enabled = pAuxRecord.get_CanUpdate(i);

                            IExtendedPropertyControl pExtProp = (IExtendedPropertyControl)ctrl;

                            try
                            {
                                pExtProp.SetPropertyValue(m_pDatabase.JTXWorkspace, pAuxRecord, i);
                                // Subscribed only after loading succeeds, so a control that threw
                                // is never listened to.
                                pExtProp.PropertyUpdated += new ExtPropUpdatedEventHandler(pExtendedPropControl_PropertyUpdated);
                            }
                            catch (Exception e)
                            {
                                m_pDatabase.LogMessage(3, 500, "Failed to set extended property value: " + e.Message);
                                // The failed editor is replaced by a CtrlInvalidProperty showing
                                // the property alias, which keeps its slot in the layout.
                                ctrl = new CtrlInvalidProperty();
                                ((CtrlInvalidProperty)ctrl).Label = pAuxRecord.get_PropAlias(i);
                            }

                            if (ctrl is IExtendedPropertyControl)
                            {
                                IExtendedPropertyControl extProp = ctrl as IExtendedPropertyControl;
                                // Every required editor is added here, including ones that already
                                // have a value. Those are pruned after the loop.
                                if (extProp.IsRequired)
                                {
                                    m_requiredFields.Add(extProp);
                                }
                            }

                            //JTX PATCH - aligning controls
                            pPanelCtrl.Controls.Add(ctrl);
                            ctrl.Left = 10;
                            ctrl.Top = y2;
                            // Each editor sits 10 pixels below the previous one, so three editors
                            // 25 pixels tall get tops of 30, 65 and 100 inside the box.
                            y2 += ctrl.Height + 10;
                        }
                    }
                }
                // A group box with no shown property is dropped, and y and y2 stay unchanged.
                if (printed)
                {
                    this.Controls.Add(pPanelCtrl);
                    m_pAddedControls.Add(pPanelCtrl);
                    // y2 is already 10 pixels past the last editor's bottom, so the box ends 10
                    // pixels below it, and the next box starts 30 pixels lower.
                    pPanelCtrl.Height = y2;
                    y = pPanelCtrl.Bottom + 30;
                    y2 = 30;
                    pPanelCtrl.Enabled = this.CanUpdate;
                }
            }
            // Once editors that already have values are pruned, only empty required fields remain.
            // None left means the requirements are satisfied.
            m_requiredFields.RemoveAll(ctrl => ctrl.PropertyValueIsDefined);
            m_bRequiredFieldsSatisfied = m_requiredFields.Count == 0;
            m_bDirty = false;
        }

        /// <summary>
        /// Every update marks the panel dirty. A tracked editor that reports a value leaves the
        /// required list. An untracked editor that reports an empty value rejoins the list if it is
        /// required, so clearing and then refilling a required field flips the flag twice.
        /// </summary>
        private void pExtendedPropControl_PropertyUpdated(object sender, ExtPropChangedArgs e)
        {
            m_bDirty = true;

            if (sender is IExtendedPropertyControl)
            {
                if (m_requiredFields.Contains(sender as IExtendedPropertyControl))
                {
                    if (!e.IsValueNull)
                    {
                        m_requiredFields.Remove(sender as IExtendedPropertyControl);
                    }
                }
                else if (e.IsValueNull && ((IExtendedPropertyControl)sender).IsRequired)
                {
                    m_requiredFields.Add(sender as IExtendedPropertyControl);
                }
                m_bRequiredFieldsSatisfied = m_requiredFields.Count == 0;
            }
        }
    }

    //---------------------
    // Auxiliary Class
    //---------------------
    public class AuxRecordObject
    {
        /// <summary>
        /// The record whose properties fill one group box.
        /// </summary>
        public IJTXAuxRecord2 AuxRecord { get; private set; }

        public string TableCaption { get; private set; }

        /// <summary>
        /// May include a schema prefix. PopulateControls matches propsToDisplay against it both
        /// with and without the prefix.
        /// </summary>
        public string TableName { get; private set; }

        public AuxRecordObject(IJTXAuxRecord2 pAuxRecord, string strTableCaption, string strTableName)
        {
            this.AuxRecord = pAuxRecord;
            this.TableCaption = strTableCaption;
            this.TableName = strTableName;
        }
    }
}
