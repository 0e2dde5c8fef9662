/*
 * Shows job types in a two-level tree, with each job type placed under a node for its category,
 * and lets callers read or set the selected job type. The constructor fills the tree once.
 * Category nodes are keyed "CAT__" plus the category text, and job nodes are keyed "JT__" plus the
 * name. Each job node keeps its job type in Tag, which SelectedJobType and SelectJobType read
 * back.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS;
using ESRI.ArcGIS.CatalogUI;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinGrid;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class JobTypeTree : UltraTree
    {
        private IContainer components;

        public JobTypeTree(List<IJTXJobType> jobTypes)
        {
            LoadJobTypes(jobTypes);
        }

        /// <summary>
        /// Loads the job types into the tree.
        /// </summary>
        /// <param name="jobTypes">The job types.</param>
        private void LoadJobTypes(List<IJTXJobType> jobTypes)
        {
            Nodes.Clear();
            Nodes.Override.Sort = SortType.Ascending;

            // Sorts the caller's list in place by name, so job nodes are added to each category in
            // name order.
            jobTypes.Sort(new JobTypeComparer());
            List<String> createdCategories = new List<string>();
            foreach (IJTXJobType jobType in jobTypes)
            {
                IJTXJobType3 jt3 = (IJTXJobType3)jobType;
                String categoryText = null;
                String categoryKey = null;
                // A null or empty category falls back to the Uncategorized resource text, so all
                // such job types share one group.
                if (String.IsNullOrEmpty(jt3.Category))
                    categoryText = Properties.Resources.Uncategorized;
                else
                    categoryText = jt3.Category;
                categoryKey = "CAT__" + categoryText;
                // The check ignores case, so a key that differs only in case from one already
                // created is not added again.
                if (!createdCategories.Contains(categoryKey, StringComparer.OrdinalIgnoreCase))
                {
                    Nodes.Add(categoryKey, categoryText);
                    createdCategories.Add(categoryKey);
                }
                // Looks up the category node by key, whether it was created just above or on an
                // earlier pass.
                Nodes[categoryKey].Nodes.Add("JT__" + jt3.Name, jt3.Name).Tag = jt3;
            }
        }

        /// <summary>
        /// Gets the selected job type.
        /// </summary>
        /// <value>
        /// The selected job type.
        /// </value>
        public IJTXJobType SelectedJobType
        {
            get
            {
                // Category nodes have no Tag, so selecting one yields null through the cast below,
                // as does an empty selection.
                if (SelectedNodes.Count == 0)
                    return null;
                return SelectedNodes[0].Tag as IJTXJobType;
            }
        }

        /// <summary>
        /// Selects the job type.
        /// </summary>
        /// <param name="jobType">Type of the job.</param>
        public void SelectJobType(IJTXJobType jobType)
        {
            foreach (UltraTreeNode categoryNode in Nodes)
            {
                foreach (UltraTreeNode jobNode in categoryNode.Nodes)
                {
                    // Matches by ID rather than by reference, and searches only the second level.
                    // Each match is selected and its category expanded.
                    if (jobNode.Tag is IJTXJobType jt && jt.ID == jobType.ID)
                    {
                        jobNode.Selected = true;
                        jobNode.Parent.Expanded = true;
                    }
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }

    //Sort job types by name
    internal class JobTypeComparer : IComparer<IJTXJobType>
    {
        public int Compare(IJTXJobType x, IJTXJobType y)
        {
            // Uses a culture-sensitive comparison, and a null name sorts before any other name.
            return String.Compare(x.Name, y.Name);
        }
    }

}
