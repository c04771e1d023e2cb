// Stand-in for DevExpress XtraTreeList: a Windows Forms TreeView drawn as a tree with columns under a header.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Data;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList.Data
{
    public enum UnboundColumnType { Bound, String }
}

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumn
    {
        private int visibleIndex = -1;

        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public string Caption { get; set; }
        public string FieldName { get; set; }
        public string Name { get; set; }
        public UnboundColumnType UnboundType { get; set; }
        public bool Visible { get; set; }
        public int Width { get; set; } = 75;

        /// <summary>Place among the shown columns; a negative value hides the column.</summary>
        public int VisibleIndex
        {
            get { return Visible ? visibleIndex : -1; }
            set { visibleIndex = value; Visible = value >= 0; }
        }
    }

    public class TreeListColumnCollection : List<TreeListColumn>
    {
        /// <summary>The column with this field name, or Nothing.</summary>
        public TreeListColumn this[string fieldName] => Find(c => c.FieldName == fieldName);
    }
}

namespace DevExpress.XtraTreeList.Nodes
{
    public class TreeListNode
    {
        internal readonly TreeNode view;
        internal TreeListNodes owner;
        private object[] values;

        internal TreeListNode(TreeList treeList, int id, object[] values)
        {
            TreeList = treeList;
            Id = id;
            this.values = values;
            view = new TreeNode { Tag = this };
            Nodes = new TreeListNodes(treeList, view.Nodes);
            UpdateText();
        }

        public int Id { get; }
        public TreeList TreeList { get; }
        public TreeListNodes Nodes { get; }

        /// <summary>The cell of a column given as a TreeListColumn, field name or column index.</summary>
        public object GetValue(object column)
        {
            int i = TreeList.ColumnIndex(column);
            return i >= 0 && i < values.Length ? values[i] : null;
        }

        public void SetValue(object column, object value)
        {
            int i = TreeList.ColumnIndex(column);
            if (i < 0) return;
            if (i >= values.Length) Array.Resize(ref values, i + 1);
            values[i] = value;
            UpdateText();
            TreeList.RaiseNodeChanged(this);
        }

        public object this[object column]
        {
            get { return GetValue(column); }
            set { SetValue(column, value); }
        }

        private void UpdateText()
        {
            TreeListColumn first = TreeList.ShownColumns().Find(c => true);
            view.Text = Convert.ToString(first == null ? null : GetValue(first));
        }
    }

    public class TreeListNodes : IEnumerable<TreeListNode>
    {
        private readonly List<TreeListNode> list = new List<TreeListNode>();
        private readonly TreeList treeList;
        private readonly TreeNodeCollection views;

        internal TreeListNodes(TreeList treeList, TreeNodeCollection views) { this.treeList = treeList; this.views = views; }

        public int Count => list.Count;
        public TreeListNode this[int index] => list[index];

        internal void Add(TreeListNode node)
        {
            node.owner = this;
            list.Add(node);
            views.Add(node.view);
        }

        /// <summary>Takes the node, with its children, out of the tree.</summary>
        public void Remove(TreeListNode node)
        {
            if (node?.owner == null) return;
            node.owner.list.Remove(node);
            node.owner = null;
            node.view.Remove();
            treeList.Forget(node);
        }

        internal void Clear()
        {
            list.Clear();
            views.Clear();
        }

        public IEnumerator<TreeListNode> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }
}

namespace DevExpress.XtraTreeList
{
    public enum LineStyle { None, Solid }

    public class FocusedNodeChangedEventArgs : EventArgs
    {
        public FocusedNodeChangedEventArgs(TreeListNode oldNode, TreeListNode node) { OldNode = oldNode; Node = node; }
        public TreeListNode OldNode { get; }
        public TreeListNode Node { get; }
    }

    public class NodeChangedEventArgs : EventArgs
    {
        public NodeChangedEventArgs(TreeListNode node) { Node = node; }
        public TreeListNode Node { get; }
    }

    public class GetCustomNodeCellStyleEventArgs : EventArgs
    {
        public GetCustomNodeCellStyleEventArgs(TreeListNode node, TreeListColumn column, AppearanceObject appearance)
        { Node = node; Column = column; Appearance = appearance; }
        public TreeListNode Node { get; }
        public TreeListColumn Column { get; }
        public AppearanceObject Appearance { get; }
    }

    public class TreeListAppearanceCollection
    {
        public AppearanceObject Empty { get; } = new AppearanceObject();
        public AppearanceObject EvenRow { get; } = new AppearanceObject();
        public AppearanceObject FocusedCell { get; } = new AppearanceObject();
        public AppearanceObject FocusedRow { get; } = new AppearanceObject();
        public AppearanceObject FooterPanel { get; } = new AppearanceObject();
        public AppearanceObject GroupButton { get; } = new AppearanceObject();
        public AppearanceObject GroupFooter { get; } = new AppearanceObject();
        public AppearanceObject HeaderPanel { get; } = new AppearanceObject();
        public AppearanceObject HideSelectionRow { get; } = new AppearanceObject();
        public AppearanceObject HorzLine { get; } = new AppearanceObject();
        public AppearanceObject OddRow { get; } = new AppearanceObject();
        public AppearanceObject Preview { get; } = new AppearanceObject();
        public AppearanceObject Row { get; } = new AppearanceObject();
        public AppearanceObject SelectedRow { get; } = new AppearanceObject();
        public AppearanceObject TreeLine { get; } = new AppearanceObject();
        public AppearanceObject VertLine { get; } = new AppearanceObject();
    }

    public class TreeListOptionsBehavior { public bool Editable { get; set; } = true; }
    public class TreeListOptionsSelection { public bool EnableAppearanceFocusedCell { get; set; } = true; }
    public class TreeListOptionsView
    {
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
    }

    /// <summary>A tree whose nodes hold one value per column; columns are shown side by side under a header.</summary>
    public class TreeList : Control, ISupportInitialize
    {
        private readonly TreeView view = new TreeView
        {
            Dock = DockStyle.Fill, DrawMode = TreeViewDrawMode.OwnerDrawText, HideSelection = false,
            FullRowSelect = true, BorderStyle = BorderStyle.None,
        };
        private readonly Panel header = new Panel { Dock = DockStyle.Top, Height = 20 };
        private readonly Dictionary<int, TreeListNode> byId = new Dictionary<int, TreeListNode>();
        private int nextId;
        private TreeListNode focused;

        public TreeList()
        {
            Controls.Add(view);
            Controls.Add(header);
            Nodes = new TreeListNodes(this, view.Nodes);
            header.Paint += PaintHeader;
            view.DrawNode += DrawNode;
            view.AfterSelect += (s, e) =>
            {
                TreeListNode old = focused;
                focused = e.Node?.Tag as TreeListNode;
                FocusedNodeChanged?.Invoke(this, new FocusedNodeChangedEventArgs(old, focused));
            };
            view.DoubleClick += (s, e) => OnDoubleClick(e);
        }

        public event EventHandler<FocusedNodeChangedEventArgs> FocusedNodeChanged;
        public event EventHandler<NodeChangedEventArgs> NodeChanged;
        public event EventHandler<GetCustomNodeCellStyleEventArgs> NodeCellStyle;

        public TreeListColumnCollection Columns { get; } = new TreeListColumnCollection();
        public TreeListNodes Nodes { get; }
        public TreeListAppearanceCollection Appearance { get; } = new TreeListAppearanceCollection();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
        public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
        public TreeListOptionsView OptionsView { get; } = new TreeListOptionsView();
        public object ColumnsImageList { get; set; }
        public bool BestFitVisibleOnly { get; set; }

        public LineStyle TreeLineStyle
        {
            get { return view.ShowLines ? LineStyle.Solid : LineStyle.None; }
            set { view.ShowLines = value != LineStyle.None; }
        }

        public object SelectImageList
        {
            get { return view.ImageList; }
            set { view.ImageList = value as ImageList; }
        }

        public TreeListNode FocusedNode
        {
            get { return view.SelectedNode?.Tag as TreeListNode; }
            set { view.SelectedNode = value?.view; }
        }

        public override ContextMenuStrip ContextMenuStrip
        {
            get { return view.ContextMenuStrip; }
            set { view.ContextMenuStrip = value; }
        }

        /// <summary>Adds a node holding nodeData (one value per column) under the node with parentNodeId (-1: top level).</summary>
        public TreeListNode AppendNode(object nodeData, int parentNodeId, int imageIndex, int selectImageIndex, int stateImageIndex)
        {
            object[] data = nodeData as object[];
            var node = new TreeListNode(this, nextId++, data == null ? new object[] { nodeData } : (object[])data.Clone());
            node.view.ImageIndex = imageIndex;
            node.view.SelectedImageIndex = selectImageIndex;
            TreeListNode parent;
            (byId.TryGetValue(parentNodeId, out parent) ? parent.Nodes : Nodes).Add(node);
            byId[node.Id] = node;
            return node;
        }

        public void ClearNodes()
        {
            Nodes.Clear();
            byId.Clear();
            focused = null;
        }

        public void ExpandAll() { view.ExpandAll(); }
        public void BeginUpdate() { view.BeginUpdate(); }
        public void EndUpdate() { view.EndUpdate(); }
        public void MakeNodeVisible(TreeListNode node) { node?.view.EnsureVisible(); }

        public void BeginInit() { }
        public void EndInit()
        {
            view.BackColor = Appearance.Empty.Back(view.BackColor);
            header.Invalidate();
        }

        internal void Forget(TreeListNode node)
        {
            byId.Remove(node.Id);
            foreach (TreeListNode child in node.Nodes) Forget(child);
        }

        internal void RaiseNodeChanged(TreeListNode node)
        {
            view.Invalidate();
            NodeChanged?.Invoke(this, new NodeChangedEventArgs(node));
        }

        internal int ColumnIndex(object column)
        {
            if (column is int) return (int)column;
            if (column is TreeListColumn) return Columns.IndexOf((TreeListColumn)column);
            return Columns.FindIndex(c => c.FieldName == Convert.ToString(column));
        }

        internal List<TreeListColumn> ShownColumns()
        {
            List<TreeListColumn> shown = Columns.FindAll(c => c.Visible);
            shown.Sort((a, b) => a.VisibleIndex != b.VisibleIndex ? a.VisibleIndex.CompareTo(b.VisibleIndex) : Columns.IndexOf(a).CompareTo(Columns.IndexOf(b)));
            return shown;
        }

        private void PaintHeader(object sender, PaintEventArgs e)
        {
            AppearanceObject panel = Appearance.HeaderPanel;
            e.Graphics.Clear(panel.Back(SystemColors.Control));
            int x = 0;
            foreach (TreeListColumn column in ShownColumns())
            {
                var cell = new Rectangle(x, 0, column.Width, header.Height - 1);
                TextRenderer.DrawText(e.Graphics, column.Caption, panel.Options.UseFont ? panel.Font : Font, cell,
                    column.AppearanceHeader.Fore(panel.Fore(SystemColors.ControlText)),
                    TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, cell);
                x += column.Width;
            }
        }

        private void DrawNode(object sender, DrawTreeNodeEventArgs e)
        {
            var node = e.Node.Tag as TreeListNode;
            if (node == null || e.Bounds.IsEmpty) return;
            bool selected = (e.State & TreeNodeStates.Selected) != 0;
            int row = e.Bounds.Y / Math.Max(1, view.ItemHeight);
            AppearanceObject look = selected ? Appearance.FocusedRow
                : row % 2 == 0 && OptionsView.EnableAppearanceEvenRow ? Appearance.EvenRow
                : row % 2 == 1 && OptionsView.EnableAppearanceOddRow ? Appearance.OddRow : Appearance.Row;
            Color back = look.Back(Appearance.Row.Back(selected ? SystemColors.Highlight : view.BackColor));
            Color fore = look.Fore(Appearance.Row.Fore(selected ? SystemColors.HighlightText : view.ForeColor));
            using (var brush = new SolidBrush(back)) e.Graphics.FillRectangle(brush, e.Bounds.X, e.Bounds.Y, view.ClientSize.Width - e.Bounds.X, e.Bounds.Height);
            int x = 0;
            foreach (TreeListColumn column in ShownColumns())
            {
                var style = new AppearanceObject { BackColor = back, ForeColor = fore };
                NodeCellStyle?.Invoke(this, new GetCustomNodeCellStyleEventArgs(node, column, style));
                int left = Math.Max(x, e.Bounds.X);
                var cell = new Rectangle(left, e.Bounds.Y, x + column.Width - left, e.Bounds.Height);
                if (cell.Width > 0)
                {
                    if (style.BackColor != back) using (var brush = new SolidBrush(style.BackColor)) e.Graphics.FillRectangle(brush, cell);
                    TextRenderer.DrawText(e.Graphics, Convert.ToString(node.GetValue(column)), e.Node.NodeFont ?? view.Font,
                        cell, style.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                }
                x += column.Width;
            }
        }
    }
}
