/*
 * A toolbar button that edits the objects currently selected in the configuration manager by
 * calling Invoke on the first selected object. Attach stores the application it is given, and both
 * Enabled and OnClick read that application's SelectedObjects, so Attach has to run before either
 * is used. Whether several objects may be edited together is decided only by the first selected
 * object's CanMultiEdit flag.
 */
using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Summary description for EditCommand.
    /// </summary>
    internal class EditCommand : IJTXToolbarButton
    {
        #region IJTXToolbarItem Members

        private IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get
            {
                return "EditCommand";
            }
        }

        public string Caption
        {
            get
            {
                return Properties.Resources.EditCaption;
            }
        }

        public string ToolTip
        {
            get
            {
                return Properties.Resources.EditTooltip;
            }
        }

        public bool Enabled
        {
            get
            {
                return CanBeEdited;
            }
        }

        public bool Visible
        {
            get
            {
                return true;
            }
        }

        public System.Drawing.Image Icon
        {
            get
            {
                return Properties.Resources.GenericOptions16;
            }
        }

        #endregion

        private bool CanBeEdited
        {
            get
            {
                List<IJTXConfigObject> selObjects = m_configApp.SelectedObjects;
                if (selObjects.Count == 0)
                    return false;
                // With multi-edit, every selected object must report CanEdit; for example, three
                // selected objects where the second reports false disable the button.
                if (selObjects[0].CanMultiEdit)
                {
                    foreach (IJTXConfigObject configObject in selObjects)
                    {
                        if (!configObject.CanEdit)
                            return false;
                    }
                    return true;
                }
                else
                {
                    // Without multi-edit, exactly one object may be selected, so two selected
                    // objects give false even if both can be edited.
                    if (selObjects.Count != 1)
                        return false;
                    return selObjects[0].CanEdit;
                }
            }
        }

        #region IJTXToolbarCommand Members

        public void OnClick()
        {
            List<IJTXConfigObject> selObjects = m_configApp.SelectedObjects;
            // A multi-selection on a multi-edit object passes the whole list, the first object
            // included, to the first object's Invoke overload.
            if (selObjects.Count > 1 && selObjects[0].CanMultiEdit)
            {
                selObjects[0].Invoke((selObjects));
                return;
            }
            // A single selection always uses the parameterless Invoke, even for multi-edit
            // objects, while an empty selection or a multi-selection without multi-edit does
            // nothing.
            if (selObjects.Count != 1)
                return;

            selObjects[0].Invoke();
        }

        #endregion
    }
}
