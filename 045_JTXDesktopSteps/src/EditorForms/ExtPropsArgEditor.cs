/*
 * Shows the one-to-one auxiliary property tables as a checkbox tree and turns the checked fields
 * into "Property" step arguments. ShowDialog reads the incoming arguments, FillTree checks the
 * matching field nodes, and only then is the AfterCheck handler attached. On OK, CollectArgs walks
 * the tree and emits one argument per checked field. The handler keeps each table node checked
 * exactly when any of its fields is, and pushes a table's state down to all its fields.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using Cmn = ESRI.ArcGIS.JTX.CommonUtilities;
using Geo = ESRI.ArcGIS.Geodatabase;

using JTXDesktopSteps.Properties;
using ESRI.ArcGIS.JTX;

namespace JTXDesktopSteps.EditorForms
{
  public partial class ExtPropsArgEditor : Form
  {
    /// <summary>
    /// Argument name used both to read the saved selection and to write the new one.
    /// </summary>
    internal const string ARG_NAME = "Property";

    private IJTXConfiguration m_pConfig = null;
    private TreeViewEventHandler m_tvwExProps_AfterCheck_Handler;

    public ExtPropsArgEditor(IJTXDatabase pDB)
    {
      InitializeComponent();

      if (pDB == null) throw new ArgumentNullException("pDB");
      m_pConfig = pDB.ConfigurationManager;
    }

    public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
    {
      string[] selPropsArr;
      Cmn.StepUtilities.GetArguments(ref argsIn, ARG_NAME, true, out selPropsArr);
      // A null result becomes an empty set, so the Contains lookups in FillTree never see null.
      HashSet<string> selPropsHash = selPropsArr != null ? new HashSet<string>(selPropsArr) : new HashSet<string>();

      FillTree(selPropsHash);

      // Attached after FillTree so that setting Checked while building the tree does not run the
      // cascade logic.
      m_tvwExProps_AfterCheck_Handler = new TreeViewEventHandler(tvwExProps_AfterCheck);
      tvwExProps.AfterCheck += m_tvwExProps_AfterCheck_Handler;

      DialogResult retVal = base.ShowDialog();
      // On Cancel the incoming arguments are handed back unchanged.
      if (retVal == DialogResult.OK)
        argsOut = GetArgs();
      else
        argsOut = argsIn;

      return retVal;
    }

    private void FillTree(HashSet<string> selPropsHash)
    {
      IJTXAuxPropertiesConfig auxProps = (IJTXAuxPropertiesConfig)m_pConfig;
      IJTXAuxContainerConfigSet containers = auxProps.GetRelatedContainers(null);
      IJTXAuxContainerConfig2 aux = containers.Next() as IJTXAuxContainerConfig2;
      while (aux != null)
      {
        // Containers with any other cardinality are left out of the tree.
        if (aux.Cardinality == Geo.esriRelCardinality.esriRelCardinalityOneToOne)
        {
          TreeNode groupNode = tvwExProps.Nodes.Add(aux.TableName);
          bool parentChecked = false;

          for (int i = 0; i < aux.Count; i++)
          {
            string fieldName = aux.TableName + "." + aux.get_FieldName(i);
            switch (aux.get_DataType(i))
            {
              // Object ID, geometry and GlobalID fields, plus the container's foreign key field,
              // are never offered.
              case Geo.esriFieldType.esriFieldTypeOID:
              case Geo.esriFieldType.esriFieldTypeGeometry:
              case Geo.esriFieldType.esriFieldTypeGlobalID:
                continue;
              default:
                if (aux.get_FieldName(i).Equals(aux.ForeignKeyField, StringComparison.CurrentCultureIgnoreCase))
                  continue;
                break;
            }

            // The node key is the full "table.field", but the text is only the field name.
            TreeNode fieldNode = groupNode.Nodes.Add(fieldName, aux.get_FieldName(i));
            string fieldNameShort = GetShortName(aux.TableName, aux.get_FieldName(i));
            // A saved value matches in either form; for table "a.b.Parcels" and field "Area" that
            // is "Parcels.Area" or "a.b.Parcels.Area".
            fieldNode.Checked = selPropsHash.Contains(fieldNameShort) || selPropsHash.Contains(fieldName);
            if (!parentChecked && fieldNode.Checked)
            {
              parentChecked = true;
            }
          }

          groupNode.Checked = parentChecked;
        }
        aux = containers.Next() as IJTXAuxContainerConfig2;
      }
    }

    private object[] GetArgs()
    {
      List<object> args = new List<object>();
      CollectArgs(tvwExProps.Nodes, ref args);
      return args.ToArray();
    }

    private void CollectArgs(TreeNodeCollection nodes, ref List<object> args)
    {
      foreach (TreeNode node in nodes)
      {
        // Table nodes are only descended into; only leaves that have a parent yield arguments, so
        // an empty table node adds nothing.
        if (node.Nodes.Count > 0)
          CollectArgs(node.Nodes, ref args);
        else if (node.Checked && node.Parent != null)
        {
          string fieldName = GetShortName(node.Parent.Text, node.Text);
          args.Add(Cmn.StepUtilities.CreateSingleArgument(ARG_NAME, fieldName));
        }
      }
    }

    private static string GetShortName(string tableName, string fieldName)
    {
      string table = tableName;
      // With no dot, LastIndexOf gives -1 and the whole name is kept.
      table = table.Substring(table.LastIndexOf(".") + 1);
      string fieldNameShort = table + "." + fieldName;
      return fieldNameShort;
    }

    private void tvwExProps_AfterCheck(object sender, TreeViewEventArgs e)
    {
      try
      {
        // Detached so the Checked changes made below do not raise this handler again; the finally
        // block re-attaches it.
        tvwExProps.AfterCheck -= m_tvwExProps_AfterCheck_Handler;

        TreeNode node = e.Node;
        // A field change sets its table to "any field checked"; otherwise the node is a table and
        // every field copies its state.
        if (node.Nodes.Count == 0 && node.Parent != null)
        {
          bool enbl = false;
          TreeNodeCollection nodes = node.Parent.Nodes;
          int count = nodes.Count;
          for (int i = 0; i < count; i++)
          {
            if (nodes[i].Checked)
            {
              enbl = true;
              break;
            }
          }
          node.Parent.Checked = enbl;
        }
        else
        {
          TreeNodeCollection nodes = node.Nodes;
          int count = nodes.Count;
          IJTXAuxContainerConfig2 contConfig = (IJTXAuxContainerConfig2)node.Tag;
          for (int i = 0; i < count; i++)
          {
            nodes[i].Checked = node.Checked;
          }
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
      }
      finally
      {
        tvwExProps.AfterCheck += m_tvwExProps_AfterCheck_Handler;
      }
    }
  }
}
