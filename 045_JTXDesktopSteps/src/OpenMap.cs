/*
 * A COM-registered workflow custom step that declares six named arguments but does no work when
 * run. ArgumentDescriptions and ValidateArguments both read the same m_expectedArgs array. Execute
 * only shows a resource message.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace JTXDesktopSteps
{
    [ProgId("ArcGISProSteps.OpenMap")]
    [Guid("977E6565-1F8C-4C96-B20F-C5F2A98467A9")]
    public class OpenMap : IJTXCustomStep
    {
        /// <summary>
        /// Called during COM registration; passes the registry key to JTXUtilities so the class is
        /// listed as a custom step.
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
                // Each resource text is turned into a format string by FormatArgDescription, then
                // AppendFormat fills it with the argument name at the matching index, so
                // description order must follow m_expectedArgs order.
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapMap), m_expectedArgs[0]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapNoBM), m_expectedArgs[1]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapTaskItem), m_expectedArgs[2]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapTaskName), m_expectedArgs[3]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapResetVer), m_expectedArgs[4]);
                bd.AppendFormat(TextUtilities.FormatArgDescription(JTXDesktopSteps.Properties.Resources.ArgOpenMapCloseOnFinish), m_expectedArgs[5]);
                return bd.ToString();
            }
        }

        public int Execute(int JobID, int StepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback)
        {
            // The job, step, arguments and feedback are not used; the message is shown and -1 is
            // returned.
            MessageBox.Show(JTXDesktopSteps.Properties.Resources.NoExecOpenMap);
            return -1;
        }

        public object[] InvokeEditor(int hWndParent, object[] argsIn)
        {
            throw new NotImplementedException();
        }

        public void OnCreate(IJTXDatabase ipDatabase) { }

        public bool ValidateArguments(ref object[] argv)
        {
            // Checks the supplied arguments against the six expected names through StepUtilities.
            return StepUtilities.AreArgumentNamesValid(ref argv, m_expectedArgs);
        }

        #endregion IJTXCustomStep Members

        #region Private Members

        /// <summary>
        /// Position matters: indexes 0 to 5 pair with the six description resources in
        /// ArgumentDescriptions.
        /// </summary>
        private readonly string[] m_expectedArgs = new string[] { "map", "nobookmark", "taskItem", "task", "resetVersion", "closeMaps" };

        #endregion Private Members
    }
}
