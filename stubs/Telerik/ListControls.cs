// Stand-in for Telerik.WinControls.UI list controls: RadDropDownList, RadListControl and their RadListDataItem items.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Telerik.WinControls.UI.Data;

namespace Telerik.WinControls.UI.Data
{
    public class PositionChangedEventArgs : EventArgs
    {
        public PositionChangedEventArgs(int position) { Position = position; }
        public int Position { get; private set; }
    }

    public delegate void PositionChangedEventHandler(object sender, PositionChangedEventArgs e);
}

namespace Telerik.WinControls
{
    public class RadProperty
    {
        internal RadProperty(string name) { Name = name; }
        public string Name { get; private set; }
    }
}

namespace Telerik.WinControls.UI
{
    public class RadListDataItem
    {
        private string text;
        private object value;
        private bool hasValue;
        private bool selected;

        public RadListDataItem() { }
        internal RadListDataItem(string text) { this.text = text; }

        public string Text
        {
            get { return text ?? ""; }
            set { text = value; Changed(); }
        }

        // The item's value; its text while no value is given.
        public object Value
        {
            get { return hasValue ? value : Text; }
            set { this.value = value; hasValue = true; Changed(); }
        }

        public object Tag { get; set; }

        public Image Image
        {
            get { return image; }
            set { image = value; Changed(); }
        }
        private Image image;

        /// <summary>
        /// Stored but not read: OnDrawItem always wraps text at word breaks, where Telerik wraps
        /// only when this is true.
        /// </summary>
        public bool TextWrap { get; set; }

        /// <summary>
        /// This is internal here, while Telerik's is public and settable. Flipping it only raises
        /// RadPropertyChanged and leaves the list's actual selection unchanged.
        /// </summary>
        internal bool Selected
        {
            get { return selected; }
            set
            {
                if (selected == value) return;
                selected = value;
                if (RadPropertyChanged != null)
                    RadPropertyChanged(this, new RadPropertyChangedEventArgs(new RadProperty("Selected")));
            }
        }

        internal object DataBoundItem;
        internal Control Owner;

        public event RadPropertyChangedEventHandler RadPropertyChanged;

        private void Changed()
        {
            if (Owner != null) Owner.Invalidate();
        }

        public override string ToString() { return Text; }
    }

    // The items of a list control, kept in step with the Windows Forms list it shows them in.
    public class RadListDataItemCollection : IEnumerable<RadListDataItem>
    {
        private readonly IList target;
        private readonly Control owner;

        internal RadListDataItemCollection(Control owner, IList target) { this.owner = owner; this.target = target; }

        public int Count { get { return target.Count; } }

        public RadListDataItem this[int index] { get { return (RadListDataItem)target[index]; } }

        public void Add(RadListDataItem item)
        {
            item.Owner = owner;
            target.Add(item);
        }

        public RadListDataItem Add(string text)
        {
            var item = new RadListDataItem(text);
            Add(item);
            return item;
        }

        public void AddRange(params RadListDataItem[] items)
        {
            foreach (var i in items) Add(i);
        }

        public void Remove(RadListDataItem item) { target.Remove(item); }

        public void Clear() { target.Clear(); }

        public IEnumerator<RadListDataItem> GetEnumerator()
        {
            var copy = new List<RadListDataItem>();
            foreach (RadListDataItem i in target) copy.Add(i);
            return copy.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

        // Items for each entry of a data source, the display and value members read by name.
        internal void Fill(object dataSource, string displayMember, string valueMember)
        {
            target.Clear();
            if (dataSource == null) return;
            var list = ListBindingHelper.GetList(dataSource) as IEnumerable;
            if (list == null) return;
            foreach (var o in list)
            {
                var item = new RadListDataItem(Read(o, displayMember));
                if (!string.IsNullOrEmpty(valueMember)) item.Value = ReadObject(o, valueMember);
                else item.Value = o;
                item.DataBoundItem = o;
                Add(item);
            }
        }

        private static object ReadObject(object o, string member)
        {
            if (string.IsNullOrEmpty(member)) return o;
            var pd = TypeDescriptor.GetProperties(o).Find(member, true);
            return pd == null ? o : pd.GetValue(o);
        }

        private static string Read(object o, string member)
        {
            var v = ReadObject(o, member);
            return v == null || v is DBNull ? "" : Convert.ToString(v);
        }
    }

    public class RadDropDownList : ComboBox, ISupportInitialize
    {
        private object dataSource;
        private string displayMember, valueMember;

        public RadDropDownList()
        {
            Items = new RadListDataItemCollection(this, base.Items);
        }

        public new RadListDataItemCollection Items { get; private set; }

        /// <summary>
        /// ThemeName and the four properties after it are kept without any effect on drawing,
        /// animation or auto-complete.
        /// </summary>
        public string ThemeName { get; set; }
        public bool DropDownAnimationEnabled { get; set; }
        public bool ShowImageInEditorArea { get; set; }
        public string AutoCompleteDisplayMember { get; set; }
        public string AutoCompleteValueMember { get; set; }

        public new object DataSource
        {
            get { return dataSource; }
            set
            {
                // A bound list that changes later (e.g. a BindingSource filled after binding) refills the items.
                var oldList = dataSource as IBindingList;
                if (oldList != null) oldList.ListChanged -= OnSourceListChanged;
                dataSource = value;
                var newList = dataSource as IBindingList;
                if (newList != null) newList.ListChanged += OnSourceListChanged;
                Items.Fill(dataSource, displayMember, valueMember);
            }
        }

        private void OnSourceListChanged(object sender, ListChangedEventArgs e)
        {
            // Only a Reset refills the items. An entry added, removed or changed in the source
            // leaves the list as it was, unlike Telerik, which shows such changes.
            if (e.ListChangedType == ListChangedType.Reset) Items.Fill(dataSource, displayMember, valueMember);
        }

        public new string DisplayMember
        {
            get { return displayMember; }
            set { displayMember = value; if (dataSource != null) Items.Fill(dataSource, displayMember, valueMember); }
        }

        public new string ValueMember
        {
            get { return valueMember; }
            set { valueMember = value; if (dataSource != null) Items.Fill(dataSource, displayMember, valueMember); }
        }

        public new RadListDataItem SelectedItem
        {
            get { return base.SelectedItem as RadListDataItem; }
            set { base.SelectedItem = value; }
        }

        // The selected item's value; setting it selects the first item with that value.
        public new object SelectedValue
        {
            get { var i = SelectedItem; return i == null ? null : i.Value; }
            set
            {
                for (int k = 0; k < Items.Count; k++)
                    if (Equals(Items[k].Value, value) || (value != null && Items[k].Value != null && Items[k].Value.ToString() == value.ToString()))
                    {
                        SelectedIndex = k;
                        return;
                    }
                SelectedIndex = -1;
            }
        }

        // The selected item's text; setting it selects the item with that text.
        public new string SelectedText
        {
            get { var i = SelectedItem; return i == null ? Text : i.Text; }
            set
            {
                int k = FindStringExact(value);
                if (k >= 0) SelectedIndex = k; else Text = value;
            }
        }

        public new event PositionChangedEventHandler SelectedIndexChanged;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (SelectedIndexChanged != null) SelectedIndexChanged(this, new PositionChangedEventArgs(SelectedIndex));
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // The editor part of a drop-down list.
    public class RadDropDownListElement
    {
        public string Text { get; set; }
    }

    // The editor part of a grid cell's drop-down editor.
    public class RadDropDownListEditorElement : RadDropDownListElement
    {
        public event PositionChangedEventHandler SelectedIndexChanged;

        internal void OnSelectedIndexChanged(int position)
        {
            if (SelectedIndexChanged != null) SelectedIndexChanged(this, new PositionChangedEventArgs(position));
        }
    }

    // A list of text and picture items; selecting an item marks it Selected.
    public class RadListControl : ListBox, ISupportInitialize
    {
        public RadListControl()
        {
            Items = new RadListDataItemCollection(this, base.Items);
            DrawMode = DrawMode.OwnerDrawVariable;
            IntegralHeight = false;
        }

        public new RadListDataItemCollection Items { get; private set; }

        public string ThemeName { get; set; }
        /// <summary>
        /// Stored only; nothing here sorts the items.
        /// </summary>
        public bool CaseSensitiveSort { get; set; }

        public new IList<RadListDataItem> SelectedItems
        {
            get
            {
                var list = new List<RadListDataItem>();
                foreach (RadListDataItem i in base.SelectedItems) list.Add(i);
                // A read-only copy: adding to it throws NotSupportedException, and later selection
                // changes do not show in it. Telerik's SelectedItems can be changed to select
                // items.
                return list.AsReadOnly();
            }
        }

        public new event PositionChangedEventHandler SelectedIndexChanged;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            foreach (var i in Items) i.Selected = base.SelectedItems.Contains(i);
            if (SelectedIndexChanged != null) SelectedIndexChanged(this, new PositionChangedEventArgs(SelectedIndex));
        }

        protected override void OnMeasureItem(MeasureItemEventArgs e)
        {
            base.OnMeasureItem(e);
            var item = e.Index >= 0 && e.Index < base.Items.Count ? base.Items[e.Index] as RadListDataItem : null;
            int h = Font.Height + 4;
            if (item != null && item.Image != null) h = Math.Max(h, item.Image.Height + 4);
            // Capped at 255 pixels, the most a Windows Forms list box item allows. For example, a
            // 300-pixel image gives 304, which is kept as 255, while Telerik sizes the item to the
            // image.
            e.ItemHeight = Math.Min(h, 255);
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < base.Items.Count)
            {
                var item = base.Items[e.Index] as RadListDataItem;
                int x = e.Bounds.X + 2;
                if (item != null && item.Image != null)
                {
                    e.Graphics.DrawImage(item.Image, x, e.Bounds.Y + 2, item.Image.Width, item.Image.Height);
                    x += item.Image.Width + 4;
                }
                var text = item != null ? item.Text : Convert.ToString(base.Items[e.Index]);
                TextRenderer.DrawText(e.Graphics, text, Font, new Rectangle(x, e.Bounds.Y, e.Bounds.Right - x, e.Bounds.Height), e.ForeColor,
                    TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.WordBreak);
            }
            e.DrawFocusRectangle();
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
