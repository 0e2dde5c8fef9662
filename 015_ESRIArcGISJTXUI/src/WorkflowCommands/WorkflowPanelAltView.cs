/*
 * Opens a separate form that hosts a newly created WorkflowPanel, and shows any exception raised
 * while displaying that form in a message box.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXWorkflowPanel;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    public class WorkflowPanelAltView
    {
        public void InitSubPanel(string p)
        {
            WorkflowPanel wf = new WorkflowPanel();
            WorkflowPanelAltViewForm subForm = new WorkflowPanelAltViewForm();

            subForm.m_WorkflowPanel = wf;

            try
            {

                // Show returns at once, so the form stays modeless.
                subForm.Show();
            }
            catch(Exception e)
            {
                System.Windows.Forms.MessageBox.Show(e.Message);
            }
        }


    }
}
