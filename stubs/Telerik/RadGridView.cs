// Stand-in for Telerik.WinControls.UI.RadGridView: shows its templates' rows (child rows indented under their parent) in a DataGridView and raises the grid events.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadGridView : Control, ISupportInitialize
    {
        private enum Kind { Data, Header, NewRow }

        private class DisplayRow
        {
            public Kind Kind;
            public GridViewRowInfo Row;            // Data: the row; NewRow: the pending row
            public GridViewTemplate Template;
            public GridViewRowInfo ParentRow;      // for NewRow and Header of child levels
            public GridViewDataColumn[] Map;       // view column index -> template column
            public int Depth;                      // 0 for the master level
            public bool ReadOnly;
        }

        private readonly DataGridView view;
        private readonly MasterGridViewTemplate master;
        private readonly List<DisplayRow> display = new List<DisplayRow>();
        private readonly Dictionary<Tuple<GridViewTemplate, GridViewRowInfo>, GridViewRowInfo> pending = new Dictionary<Tuple<GridViewTemplate, GridViewRowInfo>, GridViewRowInfo>();
        private GridViewRowInfo currentRow;
        private bool suppress;
        private bool rebuildPosted;
        private bool dirty = true;
        private int initCount;
        private bool readOnly;
        private RadTextBoxEditor activeEditor;
        private RadDropDownListEditor listEditor;   // one for every combo cell, as the vendor's grid reuses its editors
        private const int ExpanderColumn = 0;

        public RadGridView()
        {
            master = new MasterGridViewTemplate();
            master.grid = this;
            view = new DataGridView
            {
                Dock = DockStyle.Fill,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                RowHeadersWidth = 24,
                BackgroundColor = SystemColors.Window,
                EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2,
                VirtualMode = true,
            };
            Controls.Add(view);
            GridBehavior = new BaseGridBehavior();
            RootElement = new RootRadElement(this);
            GridViewElement = new RadGridViewElement(this);
            EditManager = new GridViewEditManager(this);

            view.CurrentCellChanged += ViewCurrentCellChanged;
            view.SelectionChanged += ViewSelectionChanged;
            view.CellValueNeeded += ViewCellValueNeeded;
            view.CellValuePushed += ViewCellValuePushed;
            view.CellValidating += ViewCellValidating;
            view.CellBeginEdit += ViewCellBeginEdit;
            view.CellEndEdit += ViewCellEndEdit;
            view.CellClick += ViewCellClick;
            view.EditingControlShowing += ViewEditingControlShowing;
            view.CurrentCellDirtyStateChanged += ViewDirtyStateChanged;
            view.DataError += (s, e) => { e.ThrowException = false; };
            view.CellFormatting += ViewCellFormatting;
            view.KeyDown += ViewKeyDown;
            view.MouseDown += ViewMouseDown;
            view.MouseUp += ViewMouseUp;
            view.DragEnter += (s, e) => OnDragEnter(e);
            view.DragOver += (s, e) => OnDragOver(e);
            view.DragDrop += (s, e) => OnDragDrop(e);
            view.DragLeave += (s, e) => OnDragLeave(e);
        }

        // ------------------------------------------------ public surface

        public MasterGridViewTemplate MasterTemplate { get { return master; } }
        public GridViewInfo MasterView { get { return master.View; } }
        public GridViewColumnCollection Columns { get { return master.Columns; } }
        public GridViewRowCollection Rows { get { return master.Rows; } }
        public GridViewTemplateCollection Templates { get { return master.Templates; } }
        public BaseGridBehavior GridBehavior { get; private set; }
        public RootRadElement RootElement { get; private set; }
        /// <summary>
        /// ThemeName is only stored in this stub and changes no colours, unlike the vendor's grid,
        /// which applies the named theme.
        /// </summary>
        public string ThemeName { get; set; }

        public object DataSource
        {
            get { return master.DataSource; }
            set { master.DataSource = value; }
        }

        public bool AutoGenerateColumns
        {
            get { return master.AutoGenerateColumns; }
            set { master.AutoGenerateColumns = value; }
        }

        public GridViewAutoSizeColumnsMode AutoSizeColumnsMode
        {
            get { return master.AutoSizeColumnsMode; }
            set { master.AutoSizeColumnsMode = value; }
        }

        public bool ReadOnly
        {
            get { return readOnly; }
            set { readOnly = value; InvalidateView(); }
        }

        // Options of the vendor's grid that change nothing in this stand-in.
        public bool ShowGroupPanel { get; set; }
        public bool ShowNoDataText { get; set; }
        public bool EnableFastScrolling { get; set; }
        public bool AutoSizeRows { get; set; }
        public bool AutoScroll { get; set; }
        public GridExpandAnimationType GroupExpandAnimationType { get; set; }

        public GridViewRowInfo CurrentRow
        {
            get { return currentRow; }
            set { SetCurrentRow(value); InvalidateView(); }
        }

        // Selected rows of every level, in the order they are shown.
        public IList<GridViewRowInfo> SelectedRows
        {
            get
            {
                var list = new List<GridViewRowInfo>();
                Collect(master.Rows, list);
                return list.AsReadOnly();
            }
        }

        public event CurrentRowChangedEventHandler CurrentRowChanged;
        public event EventHandler SelectionChanged;
        public event GridViewCellEventHandler CellClick;
        public event GridViewCellEventHandler CellEndEdit;
        public event GridViewCellEventHandler CellValueChanged;
        public event GridViewCellEventHandler CellEditorInitialized;
        public event CellValidatingEventHandler CellValidating;
        public event EventHandler ValueChanged;
        public event GridViewRowCancelEventHandler UserAddingRow;
        public event GridViewRowEventHandler UserAddedRow;
        public event GridViewRowCancelEventHandler UserDeletingRow;
        public event GridViewRowSourceNeededEventHandler RowSourceNeeded;

        void ISupportInitialize.BeginInit() { initCount++; }
        void ISupportInitialize.EndInit() { if (initCount > 0) initCount--; InvalidateView(); }

        internal GridViewEditManager EditManager { get; private set; }
        internal RadGridViewElement GridViewElement { get; private set; }
        internal GridViewDataColumn CurrentColumn
        {
            get
            {
                var c = view.CurrentCell;
                if (c == null || c.RowIndex < 0 || c.RowIndex >= display.Count) return null;
                return ColumnAt(display[c.RowIndex], c.ColumnIndex);
            }
        }
        internal RadTextBoxEditor ActiveEditor { get { return activeEditor; } }

        // ------------------------------------------------ model callbacks

        internal void RaiseRowSourceNeeded(GridViewRowSourceNeededEventArgs e)
        {
            if (RowSourceNeeded != null) RowSourceNeeded(this, e);
        }

        internal void OnRowsReset(GridViewTemplate template)
        {
            if (template == master)
            {
                GridViewRowInfo same = null;
                if (currentRow != null && currentRow.owner == null && currentRow.DataBoundItem != null)
                    foreach (var r in master.Rows)
                        if (SameItem(r.DataBoundItem, currentRow.DataBoundItem)) { same = r; break; }
                if (same != null)
                {
                    // the same item is still there: it stays current and selected
                    currentRow = same;
                    same.SetSelectedSilently(true);
                }
                else if (currentRow == null || currentRow.owner == null)
                {
                    // a newly bound grid starts with its first row current and selected
                    var first = master.Rows.Count > 0 ? master.Rows[0] : null;
                    SetCurrentRow(first);
                    if (first != null)
                    {
                        first.SetSelectedSilently(true);
                        if (SelectionChanged != null) SelectionChanged(this, EventArgs.Empty);
                    }
                }
            }
            InvalidateView();
        }

        private static bool SameItem(object a, object b)
        {
            var ra = a as System.Data.DataRowView;
            var rb = b as System.Data.DataRowView;
            if (ra != null && rb != null) return ra.Row == rb.Row;
            return ReferenceEquals(a, b);
        }

        internal void OnRowRemoved(GridViewRowInfo row)
        {
            if (IsInside(currentRow, row)) SetCurrentRow(null);
        }

        private static bool IsInside(GridViewRowInfo candidate, GridViewRowInfo row)
        {
            for (var r = candidate; r != null; r = r.parentRow) if (r == row) return true;
            return false;
        }

        internal void InvalidateView()
        {
            dirty = true;
            if (suppress || initCount > 0 || rebuildPosted || !IsHandleCreated) return;
            rebuildPosted = true;
            BeginInvoke((MethodInvoker)delegate
            {
                rebuildPosted = false;
                if (view.IsCurrentCellInEditMode) return;   // rebuilt when the edit ends
                Rebuild();
            });
        }

        internal void RefreshValues()
        {
            if (dirty || !IsHandleCreated) InvalidateView();
            else view.Invalidate();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (dirty) Rebuild();
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            view.Enabled = Enabled;
        }

        public override bool AllowDrop
        {
            get { return base.AllowDrop; }
            set { base.AllowDrop = value; view.AllowDrop = value; }
        }

        private void SetCurrentRow(GridViewRowInfo row)
        {
            if (row == currentRow) return;
            var oldRow = currentRow;
            currentRow = row;
            // the program's handlers read the new row's cells, so an emptied grid raises nothing
            if (row != null && CurrentRowChanged != null) CurrentRowChanged(this, new CurrentRowChangedEventArgs(oldRow, row));
        }

        private static void Collect(GridViewRowCollection rows, List<GridViewRowInfo> list)
        {
            foreach (var r in rows)
            {
                if (r.IsSelected) list.Add(r);
                if (r.IsExpanded) Collect(r.ChildRows, list);
            }
        }

        // ------------------------------------------------ building the view

        private void Rebuild()
        {
            if (initCount > 0) return;
            dirty = false;
            suppress = true;
            try
            {
                int firstShown = view.FirstDisplayedScrollingRowIndex;
                int curCol = view.CurrentCell == null ? -1 : view.CurrentCell.ColumnIndex;

                var keepNew = lastShown != null && lastShown.Kind == Kind.NewRow ? lastShown.Row : null;
                foreach (var key in new List<Tuple<GridViewTemplate, GridViewRowInfo>>(pending.Keys))
                    if (key.Item2 != null && key.Item2.owner == null) pending.Remove(key);   // parent row gone
                view.RowCount = 0;
                view.Rows.Clear();
                view.Columns.Clear();
                display.Clear();
                lastShown = null;

                bool readOnlyAll = readOnly || !master.AllowEditRow;
                view.MultiSelect = master.MultiSelect;
                view.AutoSizeColumnsMode = master.AutoSizeColumnsMode == GridViewAutoSizeColumnsMode.Fill
                    ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;

                var expander = new DataGridViewTextBoxColumn { HeaderText = "", ReadOnly = true, Width = 22, MinimumWidth = 22,
                    AutoSizeMode = DataGridViewAutoSizeColumnMode.None, SortMode = DataGridViewColumnSortMode.NotSortable };
                // The expander is a plain text column that shows "+" or "-" and toggles on a
                // click, not the vendor's expand glyph.
                expander.Visible = HasHierarchy(master);
                view.Columns.Add(expander);

                foreach (var c in master.Columns)
                {
                    var vc = c.CreateViewColumn();
                    vc.Name = c.Name;
                    vc.HeaderText = c.HeaderText;
                    vc.Width = Math.Max(c.Width, 20);
                    vc.Visible = c.IsVisible;
                    vc.ReadOnly = c.ReadOnly || readOnlyAll;
                    // Every column is NotSortable here, so a header click never sorts, whereas the
                    // vendor's grid sorts on a header click by default.
                    vc.SortMode = DataGridViewColumnSortMode.NotSortable;
                    view.Columns.Add(vc);
                }

                AddLevel(master.Rows, master, null, 0);
                view.RowCount = display.Count;

                // rows of child levels and their header lines show text in every column
                var nonText = new List<int>();
                for (int c = 1; c < view.Columns.Count; c++)
                    if (!(view.Columns[c] is DataGridViewTextBoxColumn)) nonText.Add(c);
                // Child-level rows and header lines get text cells, so a check box or combo column
                // shows its value as text at those levels.
                if (nonText.Count > 0)
                    for (int i = 0; i < display.Count; i++)
                        if (display[i].Depth > 0 || display[i].Kind == Kind.Header)
                            foreach (int c in nonText) view.Rows[i].Cells[c] = new DataGridViewTextBoxCell();

                int target = -1;
                for (int i = 0; i < display.Count; i++)
                {
                    var d = display[i];
                    if (d.Kind != Kind.Data) continue;
                    if (d.Row == currentRow) target = i;
                }
                view.CurrentCell = null;
                view.ClearSelection();
                if (target >= 0)
                {
                    int col = curCol > 0 && curCol < view.Columns.Count && view.Columns[curCol].Visible ? curCol : FirstVisibleColumn();
                    if (col >= 0) view.CurrentCell = view[col, target];
                    view.ClearSelection();
                }
                for (int i = 0; i < display.Count; i++)
                    if (display[i].Kind == Kind.Data && (display[i].Row.IsSelected || (i == target && !view.MultiSelect)))
                        view.Rows[i].Selected = true;
                for (int i = 0; i < display.Count && keepNew != null; i++)
                    if (display[i].Kind == Kind.NewRow && display[i].Row == keepNew)
                    {
                        int col = FirstVisibleColumn();
                        if (col >= 0) view.CurrentCell = view[col, i];
                    }
                if (firstShown >= 0 && firstShown < view.RowCount)
                {
                    try { view.FirstDisplayedScrollingRowIndex = firstShown; }
                    catch (InvalidOperationException) { }   // nothing can scroll, e.g. no visible column
                }
                lastShown = view.CurrentCell == null ? null : DisplayAt(view.CurrentCell.RowIndex);
            }
            finally { suppress = false; }
        }

        private int FirstVisibleColumn()
        {
            for (int i = 1; i < view.Columns.Count; i++) if (view.Columns[i].Visible) return i;
            return -1;
        }

        private static bool HasHierarchy(GridViewTemplate t) { return t.Templates.Count > 0; }

        // Maps the visible columns of a child template onto the visible view columns, in order.
        private GridViewDataColumn[] MapFor(GridViewTemplate t)
        {
            var map = new GridViewDataColumn[view.Columns.Count];
            if (t == master)
            {
                for (int i = 0; i < master.Columns.Count; i++) map[i + 1] = master.Columns[i];
                return map;
            }
            var visible = new List<GridViewDataColumn>();
            foreach (var c in t.Columns) if (c.IsVisible) visible.Add(c);
            int k = 0;
            // Child columns take the master's visible view columns by position, so a child level
            // shares the master's widths and gets its headers from a header line rather than its
            // own table, as in the vendor's grid. For example, if view columns 1 and 3 are visible
            // and the child's visible columns are A, B and C, A goes to 1, B goes to 3, and C is
            // not shown.
            for (int i = 1; i < view.Columns.Count && k < visible.Count; i++)
                if (view.Columns[i].Visible) map[i] = visible[k++];
            return map;
        }

        // Lists the rows of one level (and of expanded child levels) in the order they are shown.
        private void AddLevel(GridViewRowCollection rows, GridViewTemplate template, GridViewRowInfo parent, int depth)
        {
            var map = MapFor(template);
            bool levelReadOnly = readOnly || !template.AllowEditRow;
            if (depth > 0)
                display.Add(new DisplayRow { Kind = Kind.Header, Template = template, ParentRow = parent, Map = map, Depth = depth, ReadOnly = true });
            foreach (var row in rows)
            {
                if (!row.IsVisible) continue;
                var t = row.template ?? template;
                display.Add(new DisplayRow { Kind = Kind.Data, Row = row, Template = t, ParentRow = parent,
                    Map = t == template ? map : MapFor(t), Depth = depth, ReadOnly = levelReadOnly });
                if (row.IsExpanded && row.CanHaveChildren)
                    AddLevel(row.ChildRows, row.template.Templates[0], row, depth + 1);
            }
            if (template.AllowAddNewRow && !levelReadOnly)
            {
                // one line for a new row per level, under each parent
                GridViewRowInfo p;
                var key = Tuple.Create(template, parent);
                if (!pending.TryGetValue(key, out p))
                {
                    p = template.Rows.NewRow();
                    p.parentRow = parent;
                    pending[key] = p;
                }
                display.Add(new DisplayRow { Kind = Kind.NewRow, Row = p, Template = template, ParentRow = parent, Map = map, Depth = depth });
            }
        }

        // The view asks for each shown cell's value.
        private void ViewCellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
        {
            var d = DisplayAt(e.RowIndex);
            if (d == null) return;
            if (e.ColumnIndex == ExpanderColumn)
            {
                // The new-row line shows only "*" in the expander column, whereas the vendor's
                // grid shows prompt text across the row.
                if (d.Kind == Kind.NewRow) e.Value = new string(' ', d.Depth * 2) + "*";
                else if (d.Kind == Kind.Data && d.Row.CanHaveChildren) e.Value = new string(' ', d.Depth * 2) + (d.Row.IsExpanded ? "-" : "+");
                return;
            }
            var c = ColumnAt(d, e.ColumnIndex);
            if (c == null) return;
            if (d.Kind == Kind.Header) { e.Value = c.HeaderText; return; }
            try { e.Value = d.Row.GetValue(c); }
            catch (Exception) { e.Value = null; }
        }

        private Font boldFont;

        private void ViewCellStyle(DataGridViewCellFormattingEventArgs e, DisplayRow d)
        {
            if (d.Kind == Kind.Header)
            {
                if (boldFont == null) boldFont = new Font(view.Font, FontStyle.Bold);
                e.CellStyle.Font = boldFont;
                e.CellStyle.BackColor = SystemColors.Control;
            }
            else if (d.Depth > 0)
                e.CellStyle.BackColor = d.Depth % 2 == 1 ? Color.FromArgb(238, 243, 250) : Color.FromArgb(245, 245, 235);
            if (d.Kind == Kind.NewRow) e.CellStyle.ForeColor = SystemColors.GrayText;
        }

        private static GridViewDataColumn ColumnAt(DisplayRow d, int viewColumn)
        {
            return viewColumn > 0 && viewColumn < d.Map.Length ? d.Map[viewColumn] : null;
        }

        private DisplayRow DisplayAt(int viewRow)
        {
            return viewRow >= 0 && viewRow < display.Count ? display[viewRow] : null;
        }

        // ------------------------------------------------ view events

        private void ViewCurrentCellChanged(object sender, EventArgs e)
        {
            if (suppress) return;
            var d = view.CurrentCell == null ? null : DisplayAt(view.CurrentCell.RowIndex);
            if (lastShown != null && lastShown != d && lastShown.Kind == Kind.NewRow) CommitNewRow(lastShown);
            lastShown = d;
            if (d != null && d.Kind == Kind.Data) SetCurrentRow(d.Row);
        }

        private DisplayRow lastShown;

        private void ViewSelectionChanged(object sender, EventArgs e)
        {
            if (suppress) return;
            foreach (var d in display)
                if (d.Kind == Kind.Data) d.Row.SetSelectedSilently(false);
            foreach (DataGridViewRow vr in view.SelectedRows)
            {
                var d = DisplayAt(vr.Index);
                if (d != null && d.Kind == Kind.Data) d.Row.SetSelectedSilently(true);
            }
            if (SelectionChanged != null) SelectionChanged(this, EventArgs.Empty);
        }

        private void ViewCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var d = DisplayAt(e.RowIndex);
            if (d != null) ViewCellStyle(e, d);
            var c = d == null || d.Kind == Kind.Header ? null : ColumnAt(d, e.ColumnIndex);
            if (c is GridViewComboBoxColumn && e.Value != null && !(e.Value is DBNull))
            {
                e.Value = ((GridViewComboBoxColumn)c).ToDisplay(e.Value);
                e.FormattingApplied = true;
            }
            if (c == null || string.IsNullOrEmpty(c.FormatString) || e.Value == null || e.Value is DBNull) return;
            try
            {
                e.Value = string.Format(System.Globalization.CultureInfo.CurrentCulture, c.FormatString, e.Value);
                e.FormattingApplied = true;
            }
            catch (FormatException) { }
        }

        private void ViewCellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (suppress) return;
            var d = DisplayAt(e.RowIndex);
            if (d == null || d.Kind != Kind.Data) return;
            if (e.ColumnIndex == ExpanderColumn)
            {
                if (d.Row.CanHaveChildren) d.Row.IsExpanded = !d.Row.IsExpanded;
                return;
            }
            if (CellClick != null) CellClick(this, new GridViewCellEventArgs(d.Row, ColumnAt(d, e.ColumnIndex), null));
        }

        private void ViewCellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            if (suppress) return;
            var d = DisplayAt(e.RowIndex);
            var c = d == null ? null : ColumnAt(d, e.ColumnIndex);
            if (d == null || c == null || d.Kind == Kind.Header || d.ReadOnly || c.ReadOnly) { e.Cancel = true; return; }
        }

        private void ViewEditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            var d = DisplayAt(view.CurrentCell.RowIndex);
            var c = d == null ? null : ColumnAt(d, view.CurrentCell.ColumnIndex);
            if (c == null) return;
            var tb = e.Control as TextBox;
            var cb = e.Control as ComboBox;
            if (activeEditor != null) activeEditor.Detach();
            activeEditor = tb == null ? null : new RadTextBoxEditor(tb, new GridDataCellElement(c), this);
            if (cb != null) (listEditor ?? (listEditor = new RadDropDownListEditor())).Attach(cb);
            if (CellEditorInitialized != null) CellEditorInitialized(EditManager, new GridViewCellEventArgs(d.Row, c, cb != null ? (object)listEditor : activeEditor));
        }

        internal void RaiseValueChanged(RadTextBoxEditor editor)
        {
            if (ValueChanged != null) ValueChanged(editor, EventArgs.Empty);
        }

        private void ViewDirtyStateChanged(object sender, EventArgs e)
        {
            // check boxes and lists take their value at once, as a click on them means
            if (view.IsCurrentCellDirty && !(view.CurrentCell is DataGridViewTextBoxCell))
                view.CommitEdit(DataGridViewDataErrorContexts.Commit);
        }

        private void ViewCellValidating(object sender, DataGridViewCellValidatingEventArgs e)
        {
            if (suppress || !view.IsCurrentCellInEditMode) return;
            var d = DisplayAt(e.RowIndex);
            var c = d == null ? null : ColumnAt(d, e.ColumnIndex);
            if (d == null || c == null || CellValidating == null) return;
            var args = new CellValidatingEventArgs(d.Row, c, e.FormattedValue);
            CellValidating(this, args);
            e.Cancel = args.Cancel;
        }

        // A value the user entered goes to the row (and its data item), then CellValueChanged is raised.
        private void ViewCellValuePushed(object sender, DataGridViewCellValueEventArgs e)
        {
            if (suppress) return;
            var d = DisplayAt(e.RowIndex);
            var c = d == null ? null : ColumnAt(d, e.ColumnIndex);
            if (c == null || d.Kind == Kind.Header) return;
            object v = e.Value;
            if (v is DBNull) v = null;
            if (c is GridViewComboBoxColumn) v = ((GridViewComboBoxColumn)c).ToValue(v);
            suppress = true;
            try { d.Row.SetValue(c, v); }
            catch (Exception ex) { MessageBox.Show(this, ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error); }
            finally { suppress = false; }
            if (d.Kind == Kind.Data && CellValueChanged != null)
                CellValueChanged(this, new GridViewCellEventArgs(d.Row, c, activeEditor));
        }

        private void ViewCellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            if (activeEditor != null) { activeEditor.Detach(); activeEditor = null; }
            if (listEditor != null) listEditor.Detach();
            if (suppress) return;
            var d = DisplayAt(e.RowIndex);
            var c = d == null ? null : ColumnAt(d, e.ColumnIndex);
            if (d != null && c != null && d.Kind != Kind.Header && CellEndEdit != null)   // the new-row line's cells too
                CellEndEdit(this, new GridViewCellEventArgs(d.Row, c, null));
            if (dirty) InvalidateViewAfterEdit();
        }

        private void InvalidateViewAfterEdit()
        {
            if (!IsHandleCreated) return;
            BeginInvoke((MethodInvoker)delegate { if (!view.IsCurrentCellInEditMode) Rebuild(); });
        }

        // Leaving the new-row line (or Enter on it) with values typed in adds the row, unless UserAddingRow cancels it.
        private void CommitNewRow(DisplayRow d)
        {
            var key = Tuple.Create(d.Template, d.ParentRow);
            GridViewRowInfo p;
            if (!d.Row.HasValues || !pending.TryGetValue(key, out p) || p != d.Row) return;
            var row = d.Row;
            pending.Remove(key);
            var args = new GridViewRowCancelEventArgs(row);
            if (UserAddingRow != null) UserAddingRow(this, args);
            if (args.Cancel) { InvalidateView(); return; }
            try
            {
                if (d.ParentRow != null)
                    d.ParentRow.ChildRows.Add(row);
                else if (d.Template.IsBound)
                    d.Template.AddBoundItem(row);
                else
                    d.Template.Rows.Add(row);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error);
                InvalidateView();
                return;
            }
            if (UserAddedRow != null) UserAddedRow(this, new GridViewRowEventArgs(row));
            InvalidateView();
        }

        // The Delete key removes the selected rows, unless UserDeletingRow cancels it.
        private void ViewKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter && !view.IsCurrentCellInEditMode && lastShown != null && lastShown.Kind == Kind.NewRow)
            {
                e.Handled = true;
                CommitNewRow(lastShown);
                return;
            }
            if (e.KeyCode != Keys.Delete || view.IsCurrentCellInEditMode || readOnly) return;
            var rows = new List<GridViewRowInfo>();
            foreach (var r in SelectedRows)
                if ((r.template ?? master).AllowDeleteRow) rows.Add(r);
            if (rows.Count == 0 && currentRow != null && (currentRow.template ?? master).AllowDeleteRow) rows.Add(currentRow);
            if (rows.Count == 0) return;
            e.Handled = true;
            var args = new GridViewRowCancelEventArgs(rows.ToArray());
            if (UserDeletingRow != null) UserDeletingRow(this, args);
            if (args.Cancel) return;
            foreach (var r in rows)
            {
                if (r.DataBoundItem != null && r.parentRow == null && r.template.IsBound) r.template.RemoveBoundItem(r);
                else if (r.owner != null) r.owner.Remove(r);
            }
            InvalidateView();
        }

        private void ViewMouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                var hit = view.HitTest(e.X, e.Y);
                var d = DisplayAt(hit.RowIndex);
                if (d != null && d.Kind == Kind.Data)
                {
                    var behavior = GridBehavior.BehaviorFor(d.Row.GetType());
                    if (behavior != null) behavior.MouseDownLeft(this, e);
                }
            }
            OnMouseDown(e);
        }

        private void ViewMouseUp(object sender, MouseEventArgs e)
        {
            GridViewElement.DragDropService.Drop(RowAtPoint(e.Location));
            OnMouseUp(e);
        }

        internal GridViewRowInfo RowAtPoint(Point p)
        {
            var hit = view.HitTest(p.X, p.Y);
            var d = DisplayAt(hit.RowIndex);
            return d != null && d.Kind == Kind.Data ? d.Row : null;
        }
    }

}
