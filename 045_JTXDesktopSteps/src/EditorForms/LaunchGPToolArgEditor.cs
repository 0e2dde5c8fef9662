using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using Cmn = ESRI.ArcGIS.JTX.CommonUtilities;
using GP = ESRI.ArcGIS.Geoprocessing;
using Geo = ESRI.ArcGIS.Geometry;

using JTXDesktopSteps.Properties;
using Microsoft.Win32;
using System.IO;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;

namespace JTXDesktopSteps.EditorForms
{
  public partial class LaunchGPToolArgEditor : Form
  {
    /// <summary>
    /// Parameters:
    /// toolbox = name of the toolbox(must be in the toolboxes directory, or use -toolboxpath [path])
    /// toolboxpath = path to the tool box
    /// tool= name of the tool
    /// attach = attach a log file to the result record
    /// license={number} - license to check out before launching geoprocessing tool (multiple args allowed)
    /// outParam - name of parameter to use as job output
    /// param - {name,value} pair passed to the specified gp tool as input (multiple args allowed)
    /// </summary>
    private List<object> m_Arguments = new List<object>();
    private List<LaunchGPTool.ExtensionCode> m_codesCheckedOut = new List<LaunchGPTool.ExtensionCode>();
    private IJTXDatabase m_pDatabase;
    private ESRI.ArcGIS.Geoprocessing.IGPTool m_pCurrentTool = null;
    private bool isShortName = false;

    public LaunchGPToolArgEditor(IJTXDatabase pDB)
    {
      InitializeComponent();
      m_pDatabase = pDB;
    }

    public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
    {
      LaunchGPTool.ExtensionCodes codes = new LaunchGPTool.ExtensionCodes();

      #region UI Setup
      //licenses
      string[] licenses = null;
      if (argsIn != null)
      {
        Cmn.StepUtilities.GetArguments(ref argsIn, "license", true, out licenses);
      }
      chkLicenses.Items.Clear();
      foreach (LaunchGPTool.ExtensionCode vals in codes.Codes.Values)
      {
        bool chk = false;
        if (licenses != null)
        {
          for (int i = 0; i < licenses.Length; i++)
          {
            // Licenses are stored as the integer value of the extension code and compared as text.
            if (((int)vals.Code).ToString() == licenses[i])
            {
              chk = true;
              break;
            }
          }
        }
        int ind = chkLicenses.Items.Add(vals, chk);
      }

      //toolbox
      string toolboxPath = "";
      string toolboxName;
      if (Cmn.StepUtilities.GetArgument(ref argsIn, "toolboxpath", true, out toolboxName))
      {
        toolboxPath = toolboxName;
      }
      else if (Cmn.StepUtilities.GetArgument(ref argsIn, "toolbox", true, out toolboxName))
      {
        toolboxPath = toolboxName;
        // A bare toolbox name gets the .tbx extension, e.g. "MyTools" becomes "MyTools.tbx".
        // isShortName makes both GetGPTool and cmdOK_Click treat it as a name, not a path.
        if (String.IsNullOrEmpty(Path.GetExtension(toolboxPath)))
          toolboxPath += ".tbx";

        isShortName = true;
      }

      //tool
      string toolName = "";
      string toolArg;
      if (Cmn.StepUtilities.GetArgument(ref argsIn, "tool", true, out toolArg))
      {
        toolName = toolArg;
      }

      if (!string.IsNullOrEmpty(toolName))
      {
        try
        {
          // A failed checkout is only shown as a warning; the tool and its parameters still load.
          try { CheckoutLicenses(); }
          catch (System.Exception ex)
          {
            MessageBox.Show(ex.Message, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
          }
          m_pCurrentTool = LaunchGPTool.GetGPTool(toolboxPath, toolName, isShortName);
          //parameters
          LoadParameters(m_pCurrentTool.ParameterInfo, argsIn);
        }
        catch (Exception ex)
        {
          LogDebugMessage(String.Format("Failed to load tool {0} from {1} - {2}", toolName, toolboxPath, ex.ToString()));
          MessageBox.Show(Resources.ToolIsUnavailable, Resources.Error);
          // Keep the saved toolbox and tool so OK does not write them back empty.
          txtToolbox.Text = toolboxPath;
          txtTool.Text = toolName;
        }
        finally
        {
          CheckinLicenses();
        }

        if (m_pCurrentTool != null)
        {
          // The text boxes are filled when the tool loaded, or in the catch above when it failed.
          txtToolbox.Text = toolboxPath;
          txtTool.Text = toolName;
        }
      }

      chkAttachLog.Checked = Cmn.StepUtilities.GetArgument(ref argsIn, "attach", true, out toolName);
      #endregion

      this.ShowDialog();

      // m_Arguments is filled only in cmdOK_Click, so after Cancel argsOut is empty.
      argsOut = m_Arguments.ToArray();

      return this.DialogResult;
    }

    private void cmdBrowseToolbox_Click(object sender, EventArgs e)
    {
      try
      {
        try { CheckoutLicenses(); }
        catch (System.Exception ex)
        {
          MessageBox.Show(ex.Message, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }
        IGxDialog pGXDialog = new GxDialogClass();
        pGXDialog.ObjectFilter = new GxFilterToolsClass();
        pGXDialog.AllowMultiSelect = false;

        IEnumGxObject outEnumGxObject = null;
        bool ret = pGXDialog.DoModalOpen(0, out outEnumGxObject);
        if (ret)
        {
          outEnumGxObject.Reset();
          IGxObject pGxObj = outEnumGxObject.Next();
          if (pGxObj != null)
          {
            IGxGPTool pGPTool = (IGxGPTool)pGxObj;
            txtToolbox.Text = pGPTool.Tool.Toolbox.PathName;
            txtTool.Text = pGPTool.Tool.Name;
            m_pCurrentTool = pGPTool.Tool;
            isShortName = false;
            IArray parmArray = null;
            try
            {
              parmArray = m_pCurrentTool.ParameterInfo;
            }
            catch (Exception exTool)
            {
              LogDebugMessage(String.Format("Failed to get paramenter info for tool {0} - {1}", txtTool.Text, exTool.ToString()));
              MessageBox.Show(Resources.ToolIsUnavailable, Resources.Error);
              return;
            }
            LoadParameters(parmArray, null);
          }
        }
      } // try
      finally
      {
        CheckinLicenses();
      } // finally
    }

    private void LoadParameters(ESRI.ArcGIS.esriSystem.IArray pArray, object[] args)
    {
      // The grid and the out-param list are rebuilt from scratch on every load, with None always
      // at index 0 and selected by default.
      gridParameters.Rows.Clear();
      cboOutParam.Items.Clear();
      cboOutParam.Items.Add(Resources.None);
      cboOutParam.SelectedIndex = 0;

      string[] paramNames = null;
      string[] paramValues = null;
      string outParam = null;
      if (args != null)
      {
        Cmn.StepUtilities.GetDoubleArguments(ref args, "param", true, out paramNames, out paramValues);
        Cmn.StepUtilities.GetArgument(ref args, "outParam", true, out outParam);
      }
      for (int i = 0; i < pArray.Count; i++)
      {
        //populate the parameters
        int rowIndex = gridParameters.Rows.Add();
        DataGridViewRow row = gridParameters.Rows[rowIndex];
        GP.IGPParameter gpParam = (GP.IGPParameter)pArray.get_Element(i);
        GP.IGPParameterEdit gpParamEdit = (GP.IGPParameterEdit)gpParam;

        row.Cells[0].Value = gpParam.Name; // use .Name instead of .DisplayName for backwards compatibility with jtx config and workflows
        string cellVal = "";
        if (gpParam.Value != null)
        {
          cellVal = gpParam.Value.GetAsText();
        }
        if (args != null)
        {
          //override with the saved value
          for (int j = 0; j < paramNames.Length; j++)
          {
            // A saved value matches either Name or DisplayName; if several saved entries match,
            // the last one wins.
            if (paramNames[j] == gpParam.Name || paramNames[j] == gpParam.DisplayName)
            {
              cellVal = paramValues[j];
            }
          }
        }
        row.Cells[1].Value = cellVal;
        row.Cells[1].Tag = ""; // if empty the param was set but not assigned any values, so initialize to emtpy string
        if (gpParam.Value != null)
        {
          row.Cells[1].Tag = gpParam.Value.GetAsText(); // Save the default value for this parameter     
        }

        //is it a psudo output, and (long or string)
        if (gpParam.Direction == GP.esriGPParameterDirection.esriGPParameterDirectionOutput &&
          (gpParam.DataType.Name == "GPLong" || gpParam.DataType.Name == "GPString"))
        {
          string paramName = gpParam.Name; // use .Name instead of .DisplayName for backwards compatibility with jtx config and workflows
          int itemIndex = cboOutParam.Items.Add(paramName);
          if (!String.IsNullOrEmpty(outParam) && paramName == outParam)
            cboOutParam.SelectedIndex = itemIndex;
        }
      }
    }


    private void cmdOK_Click(object sender, EventArgs e)
    {
      // Before adding the toolbox or toolboxpath to the args, check if it's truely in the toolbox directory. If
      // so we don't need the full path and only need the tool's shortname.
      //
      RegistryKey lm;
      lm = Registry.LocalMachine.OpenSubKey(Cmn.Constants.SOFTWARE_ARCGIS_KEY);
      string toolFolderFull = (string)lm.GetValue(Cmn.Constants.ARCGIS_INSTALLDIR_KEY);
      toolFolderFull = Path.Combine(toolFolderFull, @"ArcToolbox\Toolboxes");

      if (isShortName || txtToolbox.Text.StartsWith(toolFolderFull, StringComparison.OrdinalIgnoreCase))
      {
        // We can use the short name since the toolbox is in the toolbox folder.
        //
        string tbShortName = Path.GetFileNameWithoutExtension(txtToolbox.Text);
        // For example, "...\ArcToolbox\Toolboxes\Analysis Tools.tbx" is saved as "Analysis Tools".
        m_Arguments.Add(Cmn.StepUtilities.CreateSingleArgument("toolbox", tbShortName));
      }
      else
      {
        // We can only use the toolboxpath since the toolbox is not in the toolbox folder. GP will only
        // be able to find the toolbox if the full path is used.
        //
        m_Arguments.Add(Cmn.StepUtilities.CreateSingleArgument("toolboxpath", txtToolbox.Text));
      }

      // Now we can add the rest of the arguments.
      //
      m_Arguments.Add(Cmn.StepUtilities.CreateSingleArgument("tool", txtTool.Text));
      if (chkAttachLog.Checked)
        m_Arguments.Add(Cmn.StepUtilities.CreateFlagArgument("attach"));
      for (int i = 0; i < chkLicenses.Items.Count; i++)
      {
        if (chkLicenses.CheckedIndices.Contains(i))
        {
          LaunchGPTool.ExtensionCode val = (LaunchGPTool.ExtensionCode)chkLicenses.Items[i];
          m_Arguments.Add(Cmn.StepUtilities.CreateSingleArgument("license", ((int)val.Code).ToString()));
        }
      }
      for (int i = 0; i < gridParameters.Rows.Count; i++)
      {
        // Only add parameters where the value has been changed from the default.
        object oDefVal = gridParameters.Rows[i].Cells[1].Tag;
        object oNewVal = gridParameters.Rows[i].Cells[1].Value;
        string defVal = oDefVal == null ? "" : (string)oDefVal;
        string newVal = oNewVal == null ? "" : (string)oNewVal;
        // Tag holds the tool's default text, or "" when it has none, so a row is saved only when
        // it differs. With default "10", a cell of "10" writes nothing, while an emptied cell
        // writes an empty value.
        if (defVal != newVal)
        {
          m_Arguments.Add(Cmn.StepUtilities.CreateDoubleArgument("param", (string)gridParameters.Rows[i].Cells[0].Value, newVal));
        }
      }
      // A null selection is treated as None, and None writes no outParam argument.
      string selOutParam = cboOutParam.SelectedItem == null ? Resources.None : cboOutParam.SelectedItem.ToString();
      if (selOutParam != Resources.None) m_Arguments.Add(Cmn.StepUtilities.CreateSingleArgument("outParam", selOutParam));

      this.DialogResult = DialogResult.OK;
      this.Hide();
    }

    private void cmdCancel_Click(object sender, EventArgs e)
    {
      this.DialogResult = DialogResult.Cancel;
      this.Hide();
    }

    private void LogDebugMessage(string msg)
    {
      if (m_pDatabase != null)
        m_pDatabase.LogMessage(5, 1000, msg);
    }

    private void CheckoutLicenses()
    {
      ESRI.ArcGIS.esriSystem.AoInitialize AO = new AoInitializeClass();
      foreach (LaunchGPTool.ExtensionCode ec in chkLicenses.CheckedItems.OfType<LaunchGPTool.ExtensionCode>().ToList())
      {
        // Only the Spatial Analyst extension is actually checked out here; other checked licenses
        // are only saved as arguments.
        if (ec.Code == esriLicenseExtensionCode.esriLicenseExtensionCodeSpatialAnalyst)
        {
          esriLicenseStatus status = AO.CheckOutExtension(ec.Code);
          switch (status)
          {
            case esriLicenseStatus.esriLicenseFailure:
            case esriLicenseStatus.esriLicenseNotInitialized:
            case esriLicenseStatus.esriLicenseNotLicensed:
            case esriLicenseStatus.esriLicenseUnavailable:
              LogDebugMessage(String.Format("Failed to checkout license {0}. Status = {1}", ec.Desc, System.Enum.GetName(typeof(esriLicenseStatus), status)));
              // Stops at the first failure; codes already added to m_codesCheckedOut are still
              // checked in by the caller's finally block.
              throw new Exception(String.Format(Resources.UnableToCheckOutLicense, ec.Desc));
            default:
              LogDebugMessage(String.Format("Checked out {0} license", ec.Desc));
              m_codesCheckedOut.Add(ec);
              break;
          }
        }
      }
    }

    private void CheckinLicenses()
    {
      ESRI.ArcGIS.esriSystem.AoInitialize AO = new AoInitializeClass();
      // Checks in exactly the codes this form checked out, then clears the list so a second call
      // does nothing.
      foreach (LaunchGPTool.ExtensionCode ec in m_codesCheckedOut)
      {
        AO.CheckInExtension(ec.Code);
        LogDebugMessage(String.Format("Checked in {0} license", ec.Desc));
      }
      m_codesCheckedOut.Clear();
    }
  }
}
