/*
 * A read-only Infragistics text editor whose drop-down button hosts a TreeView, letting the user
 * pick a node; the editor text comes from EditorFormatFunction. The field selectedNode holds the
 * committed choice. It is pushed into the tree before each drop-down and read back after each
 * close-up, and the SelectedNode setter updates the field, the tree and the editor text together.
 * Releasing the mouse on a node or pressing Return closes the drop-down. Unless
 * CanSelectParentNodes is set, the BeforeSelect handler blocks nodes that have children,
 * redirecting keyboard moves to a neighbouring selectable node.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Infragistics.Win.UltraWinEditors;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class TreeDropdown : UserControl
    {
        /// <summary>
        /// Shown as the drop-down content. It is also added to Controls.
        /// </summary>
        private TreeView m_tree;

        /// <summary>
        /// Uses a plain TreeView. Subclasses can supply their own through the protected
        /// constructor.
        /// </summary>
        public TreeDropdown() : this(new TreeView())
        {
        }

        /// <summary>
        /// Hosts the given tree in the drop-down.
        /// </summary>
        protected TreeDropdown(TreeView tree)
        {
            InitializeComponent();

            m_tree = tree;
            // The height is fixed at 250. The width follows the editor through editor_Resize.
            m_tree.Size = new Size(this.editor.Width, 250);
            m_tree.KeyDown += new KeyEventHandler(tree_KeyDown);
            m_tree.MouseDown += new MouseEventHandler(tree_MouseDown);
            m_tree.MouseUp += new MouseEventHandler(tree_MouseUp);
            m_tree.BeforeSelect += new TreeViewCancelEventHandler(tree_BeforeSelect);
            // Keeps the highlighted node visible when the tree loses focus.
            m_tree.HideSelection = false;

            Controls.Add(m_tree);

            DropDownEditorButton ddButton =
                editor.ButtonsRight["DropDownButton"] as DropDownEditorButton;

            // Makes the tree the drop-down content. The key and mouse handlers depend on this,
            // because DropDownEditorButton.FromControl finds the button from the tree.
            ddButton.Control = m_tree;
            ddButton.BeforeDropDown += new BeforeEditorButtonDropDownEventHandler(dd_BeforeDropDown);
            ddButton.AfterCloseUp += new EditorButtonEventHandler(dd_AfterCloseUp);
            this.editor.MouseDown += new MouseEventHandler(editor_MouseDown);
            this.editor.Resize += new EventHandler(editor_Resize);

            // The default formatter turns null into an empty string. Any replacement must also
            // accept null, because the SelectedNode setter and dd_AfterCloseUp can pass it.
            EditorFormatFunction = delegate(TreeNode x) { return x != null ? x.Text : ""; };
        }

        private void dd_BeforeDropDown(object sender, BeforeEditorButtonDropDownEventArgs e)
        {
            // Each opening starts from the committed node, not from wherever the tree selection
            // was left.
            m_tree.SelectedNode = selectedNode;
        }

        private void dd_AfterCloseUp(object sender, EditorButtonEventArgs e)
        {
            // Runs however the drop-down was closed, so the tree's current selection always
            // becomes the committed one.
            selectedNode = m_tree.SelectedNode;
            editor.Text = EditorFormatFunction(selectedNode);
        }

        private void editor_MouseDown(object sender, MouseEventArgs e)
        {
            DropDownEditorButton ddButton =
                editor.ButtonsRight["DropDownButton"] as DropDownEditorButton;

            // Only clicks on the text area open the drop-down, since the button handles its own
            // clicks. For example, with an editor width of 200 and a button width of 18, clicks at
            // X below 182 open it.
            if (e.X < editor.Width - ddButton.WidthResolved)
            {
                ddButton.DropDown();
            }
        }

        /// <summary>
        /// Cancels the selection of any node with children unless CanSelectParentNodes is set.
        /// Keyboard moves are redirected instead. For example, take leaf A followed by parent P
        /// with children C1 and C2. Pressing Down from A onto P selects C1, because the last node,
        /// A, is not C1. Pressing Up from C1 onto P finds that the last node equals C1, so A is
        /// selected. If the node above were a parent, its last child would be selected instead.
        /// </summary>
        private void tree_BeforeSelect(object sender, TreeViewCancelEventArgs e)
        {
            // Prevent the selection of parent nodes.
            //
            if (e.Node.Nodes.Count > 0 && !CanSelectParentNodes)
            {
                // Deal with a keyboard event
                //
                if (e.Action == TreeViewAction.ByKeyboard)
                {
                    TreeNode lastNode = m_tree.SelectedNode;
                    TreeNode clickedNode = e.Node.FirstNode;

                    // Moving onto a parent lands on its first child. If that child is already
                    // selected, the move came from below, so go to the node above the parent, or
                    // to that node's last child when it has children. Nodes are matched by
                    // reference.
                    if (lastNode != null && lastNode == clickedNode)
                    {
                        // If P is the first visible node, previousNode is null and the selection
                        // stays on the first child.
                        TreeNode previousNode = e.Node.PrevVisibleNode;
                        if (previousNode != null && previousNode.Nodes.Count == 0)
                        {
                            clickedNode = previousNode;
                        }
                        else if(previousNode != null)
                        {
                            clickedNode = previousNode.LastNode;
                        }
                    }

                    // FirstNode is non-null here because the node has children.
                    clickedNode.EnsureVisible();
                    m_tree.SelectedNode = clickedNode;
                } 
                // Mouse and programmatic selections of a parent are cancelled without redirection.
                // Setting SelectedNode to a parent therefore leaves the tree selection unchanged.
                e.Cancel = true;
            }
        }

        private void tree_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyData equality means Return only counts with no modifier keys held.
            if (e.KeyData == Keys.Return)
            {
                TreeView tree = sender as TreeView;
                DropDownEditorButton ddButton = DropDownEditorButton.FromControl(tree);

                if (tree != null && ddButton != null && tree.SelectedNode != null)
                {
                    // Return on a blocked parent leaves the drop-down open.
                    if (tree.SelectedNode.Nodes.Count == 0 || CanSelectParentNodes)
                    {
                        editor.Text = EditorFormatFunction(tree.SelectedNode);

                        ddButton.CloseUp();
                        e.Handled = true;
                    }
                }
            }
        }
        
        /// <summary>
        /// Set only when a left press lands on a selectable node, so releasing the mouse on empty
        /// space or on a blocked parent does not close the drop-down.
        /// </summary>
        bool isMouseDownInNodeArea = false;
        private void tree_MouseDown(object sender, MouseEventArgs e)
        {
            // Reset on every press so that an earlier press cannot close the drop-down on this
            // release.
            isMouseDownInNodeArea = false;
            if (e.Button == MouseButtons.Left)
            {
                TreeView tree = sender as TreeView;
                if (tree != null)
                {
                    TreeNode node = tree.GetNodeAt(e.X, e.Y);
                    if (node != null)
                    {
                        if (node.Nodes.Count == 0 || CanSelectParentNodes)
                        {
                            isMouseDownInNodeArea = true;
                            tree.SelectedNode = node;
                        }
                    }
                }
            }
        }

        private void tree_MouseUp(object sender, MouseEventArgs e)
        {
            if (isMouseDownInNodeArea)
            {
                TreeView tree = sender as TreeView;
                DropDownEditorButton ddButton = DropDownEditorButton.FromControl(tree);

                if (tree != null && ddButton != null && tree.SelectedNode != null)
                {

                    // dd_AfterCloseUp formats the text again after CloseUp and also commits the
                    // node.
                    editor.Text = EditorFormatFunction(tree.SelectedNode);

                    ddButton.CloseUp();
                }
            }
        }

        private void editor_Resize(object sender, EventArgs e)
        {
            // Keeps the drop-down tree as wide as the editor.
            m_tree.Width = this.editor.Width;
        }

        /// <summary>
        /// Specifies whether the user can select nodes that have child
        /// nodes under them.
        /// </summary>
        [Category("Behavior"),
        DefaultValue(false)]
        public bool CanSelectParentNodes { get; set; }

        [Category("Behavior"),
        DefaultValue("")]
        public ImageList ImageList
        {
            get
            {
                return m_tree.ImageList;
            }
            set
            {
                m_tree.ImageList = value;
            }
        }

        /// <summary>
        /// Callers fill the tree directly through this collection.
        /// </summary>
        [Category("Behavior"),
        DefaultValue(null)]
        public TreeNodeCollection Nodes
        {
            get
            {
                return m_tree.Nodes;
            }
        }

        /// <summary>
        /// Uses TreeViewNodeSorter if one is set.
        /// </summary>
        public void Sort()
        {
            m_tree.Sort();
        }

        public System.Collections.IComparer TreeViewNodeSorter
        {
            get
            {
                return m_tree.TreeViewNodeSorter;
            }
            set
            {
                m_tree.TreeViewNodeSorter = value;
            }

        }

        /// <summary>
        /// Implementations receive null when no node is selected.
        /// </summary>
        public delegate string GetTextFromNodeDelegate(TreeNode node);

        public GetTextFromNodeDelegate EditorFormatFunction;

        /// <summary>
        /// The committed choice, which is separate from the tree's own selection while the
        /// drop-down is open.
        /// </summary>
        TreeNode selectedNode;
        public TreeNode SelectedNode
        {
            get
            {
                return selectedNode;
            }
            set
            {
                this.selectedNode = value;
                this.m_tree.SelectedNode = selectedNode;
                // EnsureVisible expands the ancestors so that the node shows the next time the
                // tree opens.
                if (selectedNode != null)
                    selectedNode.EnsureVisible();

                // EditorFormatFunction must not be null here, or this call throws.
                this.editor.Text = EditorFormatFunction(selectedNode);
            }
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// The editor is read-only, so its text only changes through EditorFormatFunction.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraTextEditor editor;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TreeDropdown));
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton1 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton("DropDownButton");
            this.editor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            ((System.ComponentModel.ISupportInitialize)(this.editor)).BeginInit();
            this.SuspendLayout();
            // 
            // editor
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            resources.ApplyResources(appearance1.FontData, "appearance1.FontData");
            resources.ApplyResources(appearance1, "appearance1");
            appearance1.ForceApplyResources = "FontData|";
            this.editor.Appearance = appearance1;
            this.editor.BackColor = System.Drawing.SystemColors.Window;
            dropDownEditorButton1.Key = "DropDownButton";
            dropDownEditorButton1.PreferredDropDownSize = new System.Drawing.Size(0, 0);
            this.editor.ButtonsRight.Add(dropDownEditorButton1);
            resources.ApplyResources(this.editor, "editor");
            this.editor.HideSelection = false;
            this.editor.Name = "editor";
            this.editor.ReadOnly = true;
            // 
            // TreeDropdown
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.editor);
            this.Name = "TreeDropdown";
            ((System.ComponentModel.ISupportInitialize)(this.editor)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
