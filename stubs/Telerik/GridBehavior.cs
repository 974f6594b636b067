// Stand-in for the Telerik.WinControls.UI grid behaviours, editors and drag service that the program's grids use.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    // Row behaviours by row type; a mouse press on a row goes to the behaviour registered for its type.
    public class BaseGridBehavior
    {
        private readonly Dictionary<Type, GridDataRowBehavior> behaviors = new Dictionary<Type, GridDataRowBehavior>();

        public void RegisterBehavior(Type rowType, GridDataRowBehavior behavior)
        {
            behaviors[rowType] = behavior;
        }

        public void UnregisterBehavior(Type rowType)
        {
            behaviors.Remove(rowType);
        }

        internal GridDataRowBehavior BehaviorFor(Type rowType)
        {
            for (var t = rowType; t != null; t = t.BaseType)
            {
                GridDataRowBehavior b;
                if (behaviors.TryGetValue(t, out b)) return b;
            }
            return null;
        }
    }

    public class GridDataRowBehavior
    {
        private RadGridView grid;

        protected RadGridViewElement GridViewElement { get { return grid.GridViewElement; } }

        protected object GetRowAtPoint(Point location)
        {
            var row = grid.RowAtPoint(location);
            // Gives a new wrapper around the row's data on each call rather than the visual row
            // element Telerik returns, so two calls for the same row give different objects.
            return row == null ? null : new GridDataRowElement(row);
        }

        protected virtual bool OnMouseDownLeft(MouseEventArgs e)
        {
            // The base takes no action on the press and returns false, where Telerik's base
            // behaviour processes the press itself.
            return false;
        }

        internal bool MouseDownLeft(RadGridView owner, MouseEventArgs e)
        {
            grid = owner;
            return OnMouseDownLeft(e);
        }
    }

    public class GridDataRowElement
    {
        internal GridDataRowElement(GridViewRowInfo row) { RowInfo = row; }
        internal GridViewRowInfo RowInfo { get; private set; }
    }

    public class GridDataCellElement
    {
        internal GridDataCellElement(GridViewDataColumn column) { ColumnInfo = column; }
        public GridViewDataColumn ColumnInfo { get; private set; }
    }

    public class RadGridViewElement
    {
        private readonly RadGridView grid;
        internal RadGridViewElement(RadGridView grid)
        {
            this.grid = grid;
            DragDropService = new RadGridViewDragDropService(grid);
        }

        internal RadGridViewDragDropService DragDropService { get; private set; }

        public GridViewDataColumn CurrentColumn { get { return grid.CurrentColumn; } }

        public T GetService<T>() where T : class
        {
            // Gives the drag-drop service, or null for any other T; no other service is held here.
            return DragDropService as T;
        }
    }

    // Moves a pressed row to the row it is released on, within the same unbound row collection.
    public class RadGridViewDragDropService
    {
        private readonly RadGridView grid;
        private GridViewRowInfo dragged;

        internal RadGridViewDragDropService(RadGridView grid) { this.grid = grid; }

        public void Start(object item)
        {
            var element = item as GridDataRowElement;
            // Only remembers the row, with no drag feedback as Telerik shows; the move itself
            // happens in Drop.
            dragged = element == null ? item as GridViewRowInfo : element.RowInfo;
        }

        internal void Drop(GridViewRowInfo target)
        {
            var row = dragged;
            dragged = null;
            if (row == null || target == null || row == target) return;
            if (row.owner == null || row.owner != target.owner || row.DataBoundItem != null) return;
            row.owner.Move(row, target.Index);
        }
    }

    public class GridViewEditManager
    {
        private readonly RadGridView grid;
        internal GridViewEditManager(RadGridView grid) { this.grid = grid; }
        public RadGridViewElement GridViewElement { get { return grid.GridViewElement; } }
        public object ActiveEditor { get { return grid.ActiveEditor; } }
    }

    // The text editor of a grid cell while it is being edited.
    public class RadTextBoxEditor
    {
        private readonly TextBox box;
        private readonly RadGridView grid;

        internal RadTextBoxEditor(TextBox box, GridDataCellElement owner, RadGridView grid)
        {
            this.box = box;
            this.grid = grid;
            OwnerElement = owner;
            box.TextChanged += OnTextChanged;
        }

        public object Value { get { return box.Text; } }

        public object OwnerElement { get; private set; }

        private void OnTextChanged(object sender, EventArgs e)
        {
            grid.RaiseValueChanged(this);
        }

        internal void Detach()
        {
            box.TextChanged -= OnTextChanged;
        }
    }

    // The drop-down editor of a grid combo cell while it is being edited: the grid's list for that cell.
    public class RadDropDownListEditor
    {
        private readonly RadDropDownListEditorElement element = new RadDropDownListEditorElement();
        private ComboBox box;

        public object EditorElement { get { return element; } }

        internal void Attach(ComboBox list)
        {
            Detach();
            box = list;
            element.Text = box.Text;
            box.SelectedIndexChanged += OnSelectedIndexChanged;
        }

        internal void Detach()
        {
            if (box != null) box.SelectedIndexChanged -= OnSelectedIndexChanged;
            box = null;
        }

        // An item picked in the list: the element takes its text and raises SelectedIndexChanged.
        private void OnSelectedIndexChanged(object sender, EventArgs e)
        {
            element.Text = box.GetItemText(box.SelectedItem);
            element.OnSelectedIndexChanged(box.SelectedIndex);
        }
    }
}
