/*
 * A COM-registered workflow custom step that accepts "taskfile" and "task" arguments and shows a
 * resource message instead of running. ArgumentDescriptions and ValidateArguments both draw on the
 * two-name m_expectedArgs array.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace JTXDesktopSteps
{
    [ProgId("ArcGISProSteps.OpenTask")]
    [Guid("FBF933D7-10AD-44BB-B895-264316696971")]
    public class OpenTask : IJTXCustomStep
    {
        /// <summary>
        /// Registration and unregistration both pass the COM registry key straight to JTXUtilities.
        /// </summary>
        [ComRegisterFunction]
        static void Reg(string regKey) { JTXUtilities.RegisterJTXCustomStep(regKey); }

        [ComUnregisterFunction]
        static void Unreg(string regKey) { JTXUtilities.UnregisterJTXCustomStep(regKey); }

        #region IJTXCustomStep Members

        public string ArgumentDescriptions
        {
            get
            {
                StringBuilder bd = new StringBuilder();
                // Index 0 fills the task-file description and index 1 the task-name description,
                // so reordering m_expectedArgs mismatches them.
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenTaskTaskFile), m_expectedArgs[0]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenTaskTaskName), m_expectedArgs[1]);
                return bd.ToString();
            }
        }

        public int Execute(int JobID, int StepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback)
        {
            // Nothing from the job or arguments is read; only the message appears, and -1 is
            // returned.
            MessageBox.Show(JTXDesktopSteps.Properties.Resources.NoExecOpenTask);
            return -1;
        }

        public object[] InvokeEditor(int hWndParent, object[] argsIn)
        {
            // Every call throws, carrying the NoStepArgEditor resource text as its message.
            throw new NotImplementedException(JTXDesktopSteps.Properties.Resources.NoStepArgEditor);
        }

        public void OnCreate(IJTXDatabase ipDatabase) { }

        public bool ValidateArguments(ref object[] argv)
        {
            // Validation only compares argument names with the two expected names.
            return StepUtilities.AreArgumentNamesValid(ref argv, m_expectedArgs);
        }

        #endregion IJTXCustomStep Members

        #region Private Members

        private readonly string[] m_expectedArgs = new string[] { "taskfile", "task" };

        #endregion Private Members
    }
}
