using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

using JTXDesktopSteps.Properties;

namespace JTXDesktopSteps
{
	/// <summary>
	/// The step that runs a geoprocessing tool: the tool of a toolbox (a short name in the system toolbox folder, or the
	/// toolbox's path), its parameters' values replaced by the step's param arguments, after checking out the licences
	/// that the step names. The step's code is the value of the output parameter that outParam names, else 1 when the
	/// tool ran; 0 when a licence is refused. Its argument editor is EditorForms.LaunchGPToolArgEditor.
	/// </summary>
	[Guid("5B0E6A7C-2F41-4D8B-9E3A-6C1D7F2B8A94")]
	public class LaunchGPTool : IJTXCustomStep
	{
		private readonly string[] m_expectedArgs = { "toolbox", "toolboxpath", "tool", "param", "outParam", "attach", "license" };
		private IJTXDatabase m_ipDatabase;

		[ComRegisterFunction()]
		private static void Reg(string regKey) { JTXUtilities.RegisterJTXCustomStep(regKey); }
		[ComUnregisterFunction()]
		private static void Unreg(string regKey) { JTXUtilities.UnregisterJTXCustomStep(regKey); }

		public string ArgumentDescriptions
		{
			get
			{
				StringBuilder desc = new StringBuilder();
				string[] descriptions = { Resources.ArgLaunchGPToolboxName, Resources.ArgLaunchGPToolboxPath, Resources.ArgLaunchGPDisplayName,
					Resources.ArgLaunchGPParamOverrides, Resources.ArgLaunchGPOutParam, Resources.ArgLaunchGPAttachLog, Resources.ArgLaunchGPLicense };
				for (int i = 0; i < m_expectedArgs.Length; i++)
					desc.AppendFormat(TextUtilities.FormatArgDescription(descriptions[i]), m_expectedArgs[i]);
				return desc.ToString();
			}
		}

		public void OnCreate(IJTXDatabase ipDatabase)
		{
			m_ipDatabase = ipDatabase;
		}

		public bool ValidateArguments(ref object[] argv)
		{
			return StepUtilities.AreArgumentNamesValid(ref argv, m_expectedArgs);
		}

		public object[] InvokeEditor(int hWndParent, object[] argsIn)
		{
			object[] argsOut;
			return new EditorForms.LaunchGPToolArgEditor(m_ipDatabase).ShowDialog(argsIn, out argsOut) == DialogResult.OK ? argsOut : argsIn;
		}

		public int Execute(int JobID, int StepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback)
		{
			string toolbox, tool, outParam;
			bool isShortName = StepUtilities.GetArgument(ref argv, "toolbox", true, out toolbox);
			if (!isShortName)
				StepUtilities.GetArgument(ref argv, "toolboxpath", true, out toolbox);
			else if (string.IsNullOrEmpty(Path.GetExtension(toolbox)))
				toolbox += ".tbx";
			StepUtilities.GetArgument(ref argv, "tool", true, out tool);

			string[] licences;
			if (StepUtilities.GetArguments(ref argv, "license", true, out licences))
			{
				AoInitialize ao = new AoInitializeClass();
				foreach (string licence in licences)
				{
					esriLicenseExtensionCode code = (esriLicenseExtensionCode)int.Parse(licence);
					if (ao.CheckOutExtension(code) != esriLicenseStatus.esriLicenseCheckedOut)
					{
						ipFeedback?.AddMessage(jtxCustomStepMessageType.jtxStepMsgError, string.Format(Resources.UnableToCheckOutLicense, Resources.ResourceManager.GetString(code.ToString(), Resources.Culture) ?? code.ToString()));
						return 0;
					}
				}
			}

			// The tool's parameters in order, each with its value or the one the step's arguments give it.
			IGPTool ipTool = GetGPTool(toolbox, tool, isShortName);
			string[] names, values;
			StepUtilities.GetDoubleArguments(ref argv, "param", true, out names, out values);
			IVariantArray ipValues = new VarArrayClass();
			IArray ipParameters = ipTool.ParameterInfo;
			List<IGPParameter> outputs = new List<IGPParameter>();
			for (int i = 0; i < ipParameters.Count; i++)
			{
				IGPParameter ipParameter = (IGPParameter)ipParameters.get_Element(i);
				int given = System.Array.FindLastIndex(names, n => n == ipParameter.Name || n == ipParameter.DisplayName);
				if (given >= 0)
					ipParameter.Value.SetAsText(values[given]);
				ipValues.Add(ipParameter.Value);
				if (ipParameter.Direction == esriGPParameterDirection.esriGPParameterDirectionOutput)
					outputs.Add(ipParameter);
			}

			IGeoProcessor2 ipGeoProcessor = new GeoProcessorClass();
			ipGeoProcessor.AddToolbox(ipTool.Toolbox.PathName);
			IGeoProcessorResult ipResult = ipGeoProcessor.Execute(ipTool.Name, ipValues, null);
			string messages = ipResult.GetMessages(0);
			ipFeedback?.AddMessage(jtxCustomStepMessageType.jtxStepMsgInformative, messages);

			if (StepUtilities.GetArgument(ref argv, "attach", true, out _))
			{
				string log = Path.Combine(Path.GetTempPath(), ipTool.Name + "_" + JobID + ".log");
				File.WriteAllText(log, messages);
				m_ipDatabase.JobManager.GetJob(JobID).AddAttachment(log, jtxFileStorageType.jtxStoreInDB, "");
			}

			if (!StepUtilities.GetArgument(ref argv, "outParam", true, out outParam))
				return 1;
			return int.Parse(ipResult.GetOutput(outputs.FindIndex(p => p.Name == outParam)).GetAsText());
		}

		/// <summary>
		/// The tool of a toolbox: a short name is a toolbox file in the system toolbox folder, otherwise the full
		/// path of the toolbox file.
		/// </summary>
		public static IGPTool GetGPTool(string strToolbox, string strTool, bool isShortName)
		{
			string tbxPath = isShortName ? ((IJTXSystemUtilities3)new JTXUtilityClass()).GetToolboxPath() : Path.GetDirectoryName(strToolbox);
			IToolboxWorkspace ipToolboxWS = (IToolboxWorkspace)new ToolboxWorkspaceFactoryClass().OpenFromFile(tbxPath, 0);
			return ipToolboxWS.OpenToolbox(Path.GetFileName(strToolbox)).OpenTool(strTool);
		}

		/// <summary>A licence extension and its name, as the editor's licence list shows it.</summary>
		public class ExtensionCode
		{
			public ExtensionCode(esriLicenseExtensionCode code, string desc)
			{
				Code = code;
				Desc = desc;
			}

			public esriLicenseExtensionCode Code { get; private set; }
			public string Desc { get; private set; }

			public override string ToString()
			{
				return Desc;
			}
		}

		/// <summary>The licence extensions a step may ask for: each extension code whose name the resources hold.</summary>
		public class ExtensionCodes
		{
			private readonly Dictionary<esriLicenseExtensionCode, ExtensionCode> m_codes = new Dictionary<esriLicenseExtensionCode, ExtensionCode>();

			public ExtensionCodes()
			{
				foreach (string name in Enum.GetNames(typeof(esriLicenseExtensionCode)))
				{
					string desc = Resources.ResourceManager.GetString(name, Resources.Culture);
					esriLicenseExtensionCode code = (esriLicenseExtensionCode)Enum.Parse(typeof(esriLicenseExtensionCode), name);
					if (desc != null && !m_codes.ContainsKey(code))
						m_codes.Add(code, new ExtensionCode(code, desc));
				}
			}

			public Dictionary<esriLicenseExtensionCode, ExtensionCode> Codes
			{
				get { return m_codes; }
			}
		}
	}
}
