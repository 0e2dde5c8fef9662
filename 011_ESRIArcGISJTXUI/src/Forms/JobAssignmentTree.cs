/*
 * A tree control for choosing who a job is assigned to. It has a top-level Unassigned node plus a
 * users folder and a groups folder, each holding individual assignees. Every top-level node's Name
 * is a jtxAssignmentType member name and every child's Name is the assignee key, and that pairing
 * is how a selection maps back to an assignment. AssignmentType parses the top-level name, and
 * AssignedTo returns the child key. LoadItems rebuilds the whole tree, AddItem and RemoveItem edit
 * it in place, and the SetAssignment overloads move the selection to a given assignment.
 */
namespace ESRI.ArcGIS.JTXUI.Forms
{
    using ESRI.ArcGIS.JTX;
    using ESRI.ArcGIS.JTXUI.Properties;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public class JobAssignmentTree : TreeView
    {
        private IContainer components;
        /// <summary>
        /// Positions in the ImageList that the constructor fills. The order of its AddRange array
        /// must match these values.
        /// </summary>
        private const int userFolderImageIdx = 0;
        private const int userImageIdx = 1;
        private const int groupFolderImageIdx = 2;
        private const int groupImageIdx = 3;
        private const int unassignedImageIdx = 4;

        public JobAssignmentTree()
        {
            base.ImageList = new ImageList();
            base.ImageList.Images.AddRange(new Image[] { Resources.UsersFolder16, Resources.Users16, Resources.GroupsFolder16, Resources.Groups16, Resources.Empty });
        }

        /// <summary>
        /// Finds the top-level node whose Name is the type's enum name and creates a folder when
        /// none exists yet. A Group type gets a group folder; any other type gets a user folder.
        /// The new child uses assignedTo as its key and displayName as its visible text.
        /// </summary>
        public void AddItem(ESRI.ArcGIS.JTX.jtxAssignmentType assignType, string assignedTo, string displayName)
        {
            TreeNode group;
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), assignType);
            if (base.Nodes.ContainsKey(name))
            {
                group = base.Nodes[name];
            }
            else
            {
                if (assignType == ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeGroup)
                {
                    group = CreateGroupNode();
                }
                else
                {
                    group = CreateUserNode();
                }
                base.Nodes.Add(group);
            }
            // Children under a group folder get the group icon, and every other type gets the user
            // icon.
            int imageIndex = userImageIdx;
            if (assignType == ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeGroup)
            {
                imageIndex = groupImageIdx;
            }
            if (group != null)
            {
                group.Nodes.Add(assignedTo, displayName, imageIndex, imageIndex);
            }
        }

        /// <summary>
        /// Selecting a child steps up one level to its folder. For example, a user under the users
        /// folder yields jtxAssignmentTypeUser. The Unassigned node resolves through its own Name.
        /// Parsing works because every top-level Name here comes from Enum.GetName.
        /// </summary>
        public ESRI.ArcGIS.JTX.jtxAssignmentType AssignmentType
        {
            get
            {
                TreeNode selectedNode = base.SelectedNode;
                if (selectedNode == null)
                {
                    return ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUnassigned;
                }
                if (selectedNode.Parent != null)
                {
                    selectedNode = selectedNode.Parent;
                }
                return (ESRI.ArcGIS.JTX.jtxAssignmentType)Enum.Parse(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), selectedNode.Name);
            }
        }

        /// <summary>
        /// Only children carry an assignee key. Selecting Unassigned or a folder yields an empty
        /// string.
        /// </summary>
        public string AssignedTo
        {
            get
            {
                TreeNode selectedNode = base.SelectedNode;
                if ((selectedNode != null) && (selectedNode.Parent != null))
                {
                    return selectedNode.Name;
                }
                return "";
            }
        }

        private static TreeNode CreateGroupNode()
        {
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeGroup);
            return new TreeNode { 
                Name = name, 
                Text = JTXUI.Properties.Resources.AssignGroup, 
                ImageIndex = groupFolderImageIdx, 
                SelectedImageIndex = groupFolderImageIdx
            };
        }

        private static TreeNode CreateUserNode()
        {
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUser);
            return new TreeNode { 
                Name = name, 
                Text = JTXUI.Properties.Resources.AssignUser, 
                ImageIndex = userFolderImageIdx, 
                SelectedImageIndex = userFolderImageIdx
            };
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            base.SuspendLayout();
            base.ResumeLayout(false);
        }

        /// <summary>
        /// Clears and rebuilds the tree in a fixed order: Unassigned, then users, then groups. A
        /// folder with no entries is left out. Both lists are sorted in place, so the caller's
        /// lists are reordered.
        /// </summary>
        public void LoadItems(List<string> users, List<string> groups)
        {
            base.Nodes.Clear();
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), jtxAssignmentType.jtxAssignmentTypeUnassigned);
            base.Nodes.Add(name, JTXUI.Properties.Resources.Unassigned, unassignedImageIdx, unassignedImageIdx);
            TreeNode userFolder = CreateUserNode();
            TreeNode groupFolder = CreateGroupNode();
            users.Sort();
            groups.Sort();
            foreach (string fullName in users)
            {
                // The key is the username that ConfigurationCache returns, or the full name when
                // it returns none. The full name is always the displayed text.
                string usernameFromFullName = ConfigurationCache.GetUsernameFromFullName(fullName);
                if (string.IsNullOrEmpty(usernameFromFullName))
                {
                    usernameFromFullName = fullName;
                }
                userFolder.Nodes.Add(usernameFromFullName, fullName, userImageIdx, userImageIdx);
            }
            foreach (string group in groups)
            {
                groupFolder.Nodes.Add(group, group, groupImageIdx, groupImageIdx);
            }
            if (userFolder.Nodes.Count > 0)
            {
                base.Nodes.Add(userFolder);
            }
            if (groupFolder.Nodes.Count > 0)
            {
                base.Nodes.Add(groupFolder);
            }
        }

        /// <summary>
        /// Removes the child with that key from the type's folder. Nothing happens when the folder
        /// is missing, and an emptied folder stays in place.
        /// </summary>
        public void RemoveItem(ESRI.ArcGIS.JTX.jtxAssignmentType assignType, string assignedTo)
        {
            TreeNode node;
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), assignType);
            if ((node = base.Nodes[name]) != null)
            {
                node.Nodes.RemoveByKey(assignedTo);
            }
        }

        /// <summary>
        /// For Unassigned, assignedTo is ignored, the top-level node is selected and the method
        /// returns true. For other types the matching child is scrolled into view and selected.
        /// When nothing matches, the selection is cleared and the method returns false, so
        /// AssignmentType then reports Unassigned.
        /// </summary>
        public bool SetAssignment(ESRI.ArcGIS.JTX.jtxAssignmentType assignType, string assignedTo)
        {
            string name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), assignType);
            TreeNode folder = base.Nodes[name];
            if (assignType == ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUnassigned)
            {
                base.SelectedNode = base.Nodes[name];
            }
            else if ((folder != null) && folder.Nodes.ContainsKey(assignedTo))
            {
                folder.Nodes[assignedTo].EnsureVisible();
                base.SelectedNode = folder.Nodes[assignedTo];
            }
            else
            {
                base.SelectedNode = null;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Searches the top-level nodes in tree order and takes the first folder containing the
        /// key. A key present as both a user and a group therefore selects the user. An empty key
        /// selects Unassigned.
        /// </summary>
        public bool SetAssignment(string assignedTo)
        {
            string name;
            if (string.IsNullOrEmpty(assignedTo))
            {
                name = Enum.GetName(typeof(ESRI.ArcGIS.JTX.jtxAssignmentType), ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUnassigned);
                base.SelectedNode = base.Nodes[name];
                return true;
            }
            foreach (TreeNode folder in base.Nodes)
            {
                if (folder.Nodes.ContainsKey(assignedTo))
                {
                    folder.Nodes[assignedTo].EnsureVisible();
                    SelectedNode = folder.Nodes[assignedTo];
                    return true;
                }
            }
            base.SelectedNode = null;
            return false;
        }

        /// <summary>
        /// Returns the display text of the selected node instead of the control's own text. Only
        /// the getter is overridden, so setting Text still goes to the base control.
        /// </summary>
        public override string Text
        {
            get
            {
                if (base.SelectedNode != null)
                {
                    return base.SelectedNode.Text;
                }
                return "";
            }
        }
    }
}
