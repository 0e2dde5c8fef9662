// Stand-in for the Infragistics WinForms controls: the tree, handed to a WinForms TreeView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Maps the Infragistics tree onto a WinForms TreeView whose nodes are UltraTreeNodes, so node
    /// keys are TreeNode names and lookups go through Find and ContainsKey. TreeNodesCollection
    /// wraps a TreeNodeCollection. When its own Override sorts ascending, it inserts each new node
    /// at its sorted place. The tree's Override instead sorts the whole view through
    /// TreeViewNodeSorter. A node's first left image goes into the tree's ImageList under a
    /// hash-based key, set on the node and its children when they are added to a collection.
    /// </summary>
    public enum SortType { Default, Ascending }
    public enum NodeConnectorStyle { Default, None }
    public enum Scrollbar { Default, Vertical, VerticalAsNeeded }
    public enum ViewStyle { Default, Grid }

    public delegate void AfterNodeChangedEventHandler(object sender, NodeEventArgs e);
    public delegate void AfterNodeSelectEventHandler(object sender, SelectEventArgs e);

    public class NodeEventArgs : EventArgs
    {
        public NodeEventArgs(UltraTreeNode node) { TreeNode = node; }
        public UltraTreeNode TreeNode { get; private set; }
    }

    public class SelectEventArgs : EventArgs
    {
        public SelectEventArgs(SelectedNodesCollection newSelections) { NewSelections = newSelections; }
        public SelectedNodesCollection NewSelections { get; private set; }
    }

    /// <summary>Sort order of a node collection, or of the whole tree.</summary>
    public class SortOverride
    {
        private readonly UltraTree m_tree;
        private SortType m_sort;
        internal SortOverride(UltraTree tree) { m_tree = tree; }

        public IComparer SortComparer { get; set; }

        public SortType Sort
        {
            get { return m_sort; }
            set
            {
                m_sort = value;
                if (m_tree != null)
                    m_tree.SortNodes(value);
            }
        }

        internal int Compare(UltraTreeNode x, UltraTreeNode y)
        {
            return SortComparer != null ? SortComparer.Compare(x.Text, y.Text) : string.Compare(x.Text, y.Text, StringComparison.CurrentCulture);
        }
    }

    public class UltraTreeColumnSet
    {
        public string Key { get; set; }
    }

    public class UltraTreeColumnSettings
    {
        private readonly List<UltraTreeColumnSet> m_sets = new List<UltraTreeColumnSet>();
        public UltraTreeColumnSet RootColumnSet { get; set; }
        public List<UltraTreeColumnSet> ColumnSets { get { return m_sets; } }
    }

    public class SelectedNodesCollection : ReadOnlyCollection<UltraTreeNode>
    {
        internal SelectedNodesCollection(IList<UltraTreeNode> nodes) : base(nodes) { }
    }

    /// <summary>The images shown left of a node's text; the first one is drawn.</summary>
    public class NodeImages : Collection<object>
    {
        private readonly UltraTreeNode m_node;
        internal NodeImages(UltraTreeNode node) { m_node = node; }
        protected override void InsertItem(int index, object item) { base.InsertItem(index, item); m_node.ShowImage(); }
        protected override void ClearItems() { base.ClearItems(); m_node.ShowImage(); }
    }

    /// <summary>A node collection of the tree or of a node, kept in a TreeNodeCollection.</summary>
    public class TreeNodesCollection : IEnumerable<UltraTreeNode>
    {
        private readonly TreeNodeCollection m_nodes;
        private readonly SortOverride m_override = new SortOverride(null);

        internal TreeNodesCollection(TreeNodeCollection nodes) { m_nodes = nodes; }

        /// <summary>
        /// A collection's Override only places nodes added after Sort is set; nodes already in it
        /// keep their order here, whereas in Infragistics setting Sort orders the collection.
        /// </summary>
        public SortOverride Override { get { return m_override; } }
        public int Count { get { return m_nodes.Count; } }
        public UltraTreeNode this[int index] { get { return (UltraTreeNode)m_nodes[index]; } }
        public UltraTreeNode this[string key] { get { return (UltraTreeNode)m_nodes[key]; } }

        public bool Contains(string key) { return m_nodes.ContainsKey(key); }

        public UltraTreeNode Add() { return Add(new UltraTreeNode()); }
        public UltraTreeNode Add(string text) { return Add(new UltraTreeNode(null, text)); }
        public UltraTreeNode Add(string key, string text) { return Add(new UltraTreeNode(key, text)); }

        public UltraTreeNode Add(UltraTreeNode node)
        {
            int index = m_nodes.Count;
            if (m_override.Sort == SortType.Ascending)
                while (index > 0 && m_override.Compare((UltraTreeNode)m_nodes[index - 1], node) > 0)
                    index--;
            m_nodes.Insert(index, node);
            node.ShowImages();
            return node;
        }

        public void Remove(UltraTreeNode node) { m_nodes.Remove(node); }
        public void Clear() { m_nodes.Clear(); }

        public IEnumerator<UltraTreeNode> GetEnumerator()
        {
            foreach (TreeNode node in m_nodes)
                yield return (UltraTreeNode)node;
        }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraTreeNode : TreeNode
    {
        private TreeNodesCollection m_nodes;
        private NodeImages m_leftImages;

        public UltraTreeNode() { }

        public UltraTreeNode(string key, string text) : base(text)
        {
            Name = key;
        }

        public string Key { get { return Name; } set { Name = value; } }
        public new TreeNodesCollection Nodes { get { return m_nodes ?? (m_nodes = new TreeNodesCollection(base.Nodes)); } }
        public new UltraTreeNode Parent { get { return base.Parent as UltraTreeNode; } }
        public NodeImages LeftImages { get { return m_leftImages ?? (m_leftImages = new NodeImages(this)); } }

        public bool Expanded
        {
            get { return IsExpanded; }
            set { if (value) Expand(); else Collapse(); }
        }

        public bool Selected
        {
            get { return TreeView != null && TreeView.SelectedNode == this; }
            set
            {
                if (TreeView != null && value)
                    TreeView.SelectedNode = this;
                else if (TreeView != null && Selected)
                    TreeView.SelectedNode = null;
            }
        }

        internal void ShowImages()
        {
            ShowImage();
            foreach (UltraTreeNode child in Nodes)
                child.ShowImages();
        }

        internal void ShowImage()
        {
            Image image = m_leftImages != null && m_leftImages.Count > 0 ? Appearance.ImageOf(new Appearance { Image = m_leftImages[0] }) : null;
            if (TreeView == null || image == null)
                return;
            if (TreeView.ImageList == null)
                TreeView.ImageList = new ImageList { ColorDepth = ColorDepth.Depth32Bit };
            string key = image.GetHashCode().ToString();
            if (!TreeView.ImageList.Images.ContainsKey(key))
                TreeView.ImageList.Images.Add(key, image);
            ImageKey = SelectedImageKey = key;
        }
    }

    /// <summary>The tree: a TreeView whose nodes are UltraTreeNodes.</summary>
    public class UltraTree : TreeView, ISupportInitialize
    {
        private TreeNodesCollection m_nodes;
        private SortOverride m_override;
        private readonly UltraTreeColumnSettings m_columnSettings = new UltraTreeColumnSettings();

        public new event AfterNodeSelectEventHandler AfterSelect;
        public new event AfterNodeChangedEventHandler AfterExpand;
        public new event AfterNodeChangedEventHandler AfterCollapse;

        public new TreeNodesCollection Nodes { get { return m_nodes ?? (m_nodes = new TreeNodesCollection(base.Nodes)); } }
        public SortOverride Override { get { return m_override ?? (m_override = new SortOverride(this)); } }
        /// <summary>
        /// ColumnSettings, NodeConnectorStyle, Scrollable and ViewStyle are only stored: a Grid
        /// view shows no columns here, unlike Infragistics.
        /// </summary>
        public UltraTreeColumnSettings ColumnSettings { get { return m_columnSettings; } }
        public NodeConnectorStyle NodeConnectorStyle { get; set; }
        public new Scrollbar Scrollable { get; set; }
        public ViewStyle ViewStyle { get; set; }

        public UltraTreeNode ActiveNode
        {
            get { return SelectedNode as UltraTreeNode; }
            set { SelectedNode = value; }
        }

        /// <summary>
        /// Holds at most the single selected node, since a TreeView selects one node; Infragistics
        /// can select several.
        /// </summary>
        public SelectedNodesCollection SelectedNodes
        {
            get { return new SelectedNodesCollection(SelectedNode == null ? new UltraTreeNode[0] : new[] { (UltraTreeNode)SelectedNode }); }
        }

        public UIElement UIElement
        {
            get { return new UIElement((point, type) => type.IsInstanceOfType(GetNodeAt(point)) ? GetNodeAt(point) : null, Point.Empty); }
        }

        public UltraTreeNode GetNodeFromPoint(int x, int y) { return GetNodeAt(x, y) as UltraTreeNode; }

        public UltraTreeNode GetNodeByKey(string key)
        {
            TreeNode[] found = base.Nodes.Find(key, true);
            return found.Length > 0 ? (UltraTreeNode)found[0] : null;
        }

        private bool m_sortPending;

        internal void SortNodes(SortType sort)
        {
            if (sort == SortType.Ascending)
            {
                if (TreeViewNodeSorter == null)
                    TreeViewNodeSorter = Comparer<UltraTreeNode>.Create(Override.Compare);
                // Once shown, the nodes are sorted when the current change is done, so code walking them keeps its place.
                if (!IsHandleCreated)
                    Sort();
                else if (!m_sortPending)
                {
                    m_sortPending = true;
                    BeginInvoke((Action)(() => { m_sortPending = false; Sort(); }));
                }
            }
            else
                TreeViewNodeSorter = null;
        }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            if (AfterSelect != null)
                AfterSelect(this, new SelectEventArgs(SelectedNodes));
        }

        protected override void OnAfterExpand(TreeViewEventArgs e)
        {
            base.OnAfterExpand(e);
            if (AfterExpand != null)
                AfterExpand(this, new NodeEventArgs(e.Node as UltraTreeNode));
        }

        protected override void OnAfterCollapse(TreeViewEventArgs e)
        {
            base.OnAfterCollapse(e);
            if (AfterCollapse != null)
                AfterCollapse(this, new NodeEventArgs(e.Node as UltraTreeNode));
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
