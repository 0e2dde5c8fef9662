using System;
using System.Text;

using System.Runtime.InteropServices;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using System.IO;
using System.Windows.Forms;
using JTXDesktopSteps.Properties;

namespace JTXDesktopSteps
{
    [Guid("2741220E-200C-456f-87FE-F7687BEB64D0")]
    public class CopyFile : IJTXCustomStep
    {
        #region Member variables

        // Define the names of the expected Step Arguments. These names are displayed
        // by the Steps UI in the Arguments Pane. The name can be customized by writing
        // a name value pair (ex. ExportDest:$DEST) in the descriptions area.
        // If a customized name is specified, you must use that name when extracting
        // the arg value from the Step Engine.
        private readonly string[] m_expectedArgs = {"src", "dest", "title"};
        #endregion Member variables

        #region COM Registration Function(s)
        [ComRegisterFunction()]
        static void Reg(string regKey)
        {
            //Add this function to ensure that the Steps UI knows that this step 
            //supports the IJTXCustomStepEditor interface.
            //
            //Each step installed on a machine must have an entry under HKCU\Software\ESRI\JTX\CustomSteps.
            //You may either call this function which will add the necessary reg key/values, 
            //or you can use regsvr32 to register the steps DLL along with a .reg script file.
            JTXUtilities.RegisterJTXCustomStep(regKey);
        }

        [ComUnregisterFunction()]
        static void Unreg(string regKey)
        {
            //Each step installed on a machine must have an entry under HKCU\Software\ESRI\JTX\CustomSteps.
            //You may either call this function which will remove the necessary reg key/values, 
            //or you can use regsvr32 to unregister the steps DLL along with a .reg script file.
            JTXUtilities.UnregisterJTXCustomStep(regKey);
        }
        #endregion COM Registration Function(s)

        #region properties

        public string ArgumentDescriptions
        {
            get
            {
                // Return a string value that describes the arguments that this custom step expects
                // to be present in the argv array. Descriptions appear as hover-over text in the 
                // Steps UI and help to provide proper syntax when manually creating arg strings.
                // Example Format: method-name:method-args
                System.Text.StringBuilder desc = new StringBuilder();
                desc.AppendFormat(TextUtilities.FormatArgDescription(Resources.ArgCopyFileSource), m_expectedArgs[0]);
                desc.AppendFormat(TextUtilities.FormatArgDescription(Resources.ArgCopyFileDest), m_expectedArgs[1]);
                desc.AppendFormat(TextUtilities.FormatArgDescription(Resources.ArgCopyFileTitle), m_expectedArgs[2]);
                return desc.ToString();
            }
        }
 
        #endregion properties

        #region IJTXCustomStep Members
        /// <summary>
        /// Returns 1 after the copy and 0 when the user cancels either dialog, in which case
        /// nothing is copied.
        /// </summary>
        public int Execute(int JobID, int StepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback)
        {  
            string exportSource = "";
            // An empty "src" value means the user picks the file; when the argument is absent,
            // exportSource keeps whatever GetArgument leaves in it.
            if (StepUtilities.GetArgument(ref argv, m_expectedArgs[0], true, out exportSource))
            {
                if (exportSource.Length == 0)
                {
                    OpenFileDialog OpenDialog = new OpenFileDialog();
                    OpenDialog.Multiselect = false;
                    
                    String title;
                    // The title argument applies only to the source file dialog, not to the folder
                    // dialog.
                    if (!StepUtilities.GetArgument(ref argv, m_expectedArgs[2], true, out title))
                        title = "Choose source file...";
                    OpenDialog.Title = title;

                    if (OpenDialog.ShowDialog() != DialogResult.OK)
                    {
                        return 0;
                    }

                    exportSource = OpenDialog.FileName;
                }
            }

            String dest = ""; 
            // An empty "dest" value means the user picks a folder; the copy keeps the source file
            // name inside that folder.
            if (StepUtilities.GetArgument(ref argv, m_expectedArgs[1], true, out dest))
            {
                if (dest.Length == 0)
                {
                    FolderBrowserDialog BrowserDialog = new FolderBrowserDialog();
                    if (BrowserDialog.ShowDialog() != DialogResult.OK)
                    {
                        return 0;
                    }
                    dest = BrowserDialog.SelectedPath;
                }
            }

            // File.Copy does not overwrite, so an existing file of the same name in the target
            // folder makes this throw.
            File.Copy(exportSource, Path.Combine(dest, Path.GetFileName(exportSource) ) );

            return 1; //1 represents okay
        }

        public object[] InvokeEditor(int hWndParent, object[] argsIn)
        {  
            // This method would open an existing step's argument editor. Since this step doesn't have
            // an argument editor, we'll throw a new NotImplementedException
            throw new System.NotImplementedException(Resources.NoStepArgEditor);
        }

        public void OnCreate(IJTXDatabase ipDatabase)
        {
            // Any initialization your custom step may need can be done here. You can keep a reference 
            // to the IJTXDatabase object that is passed in to retrieve connection information about the
            // system database.
        }

        /// <summary>
        /// Checks only that argument names are known; empty values are allowed because Execute
        /// prompts for them.
        /// </summary>
        public bool ValidateArguments(ref object[] argv)
        {
            // Return true if and only if all the arguments we expect to receive are defined in argv
            return StepUtilities.AreArgumentNamesValid(ref argv, m_expectedArgs);
        }
        #endregion
    }
}
