// Stands in for Visual Basic Power Packs' DataRepeater (a scrolling list that repeats an item template per data item).
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public delegate void DataRepeaterItemEventHandler(object sender, DataRepeaterItemEventArgs e);

    public delegate void DataRepeaterAddRemoveItemsEventHandler(object sender, DataRepeaterAddRemoveItemsEventArgs e);

    public class DataRepeaterItemEventArgs : EventArgs
    {
        public DataRepeaterItemEventArgs(DataRepeaterItem item)
        {
            DataRepeaterItem = item;
        }

        public DataRepeaterItem DataRepeaterItem { get; private set; }
    }

    public class DataRepeaterAddRemoveItemsEventArgs : EventArgs
    {
        public DataRepeaterAddRemoveItemsEventArgs(int itemIndex, int itemCount)
        {
            ItemIndex = itemIndex;
            ItemCount = itemCount;
        }

        public int ItemIndex { get; private set; }
        public int ItemCount { get; private set; }
    }

    /// <summary>One repeated row: a panel holding copies of the template's controls (same names).</summary>
    public class DataRepeaterItem : Panel
    {
        private bool isCurrent;

        public DataRepeaterItem()
        {
            ItemIndex = -1;
        }

        public int ItemIndex { get; internal set; }

        public bool IsCurrent
        {
            get { return isCurrent; }
            internal set
            {
                if (isCurrent == value) return;
                isCurrent = value;
                Invalidate();
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            // Only a 4-pixel highlight strip on the left edge marks the current item here; the
            // Power Packs control shows the current item in its item header instead.
            if (isCurrent)
            {
                using (var brush = new SolidBrush(SystemColors.Highlight))
                    e.Graphics.FillRectangle(brush, 0, 0, 4, Height);
            }
        }
    }

    /// <summary>
    /// Shows one DataRepeaterItem per element of DataSource (a BindingSource or a list), stacked in a
    /// scrolling area. Each item is a copy of ItemTemplate: its controls are new controls with the
    /// template controls' names, properties and event handlers, filled from the element through the
    /// template controls' DataBindings. DrawItem is raised for each item after it is filled. The
    /// current item follows the data source's position and the item the user clicks or enters.
    /// </summary>
    public class DataRepeater : ContainerControl
    {
        private readonly DataRepeaterItem itemTemplate = new DataRepeaterItem();
        private readonly ArrayList items = new ArrayList();
        private object dataSource;
        private string dataMember = "";
        private IList list;
        private IBindingList bindingList;
        private CurrencyManager currency;
        private int currentIndex = -1;
        private bool rebuilding;

        public event DataRepeaterItemEventHandler DrawItem;
        public event DataRepeaterAddRemoveItemsEventHandler ItemsRemoved;
        public event EventHandler CurrentItemIndexChanged;

        public DataRepeater()
        {
            AutoScroll = true;
            itemTemplate.Size = new Size(200, 100);
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DataRepeaterItem ItemTemplate
        {
            get { return itemTemplate; }
        }

        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                Bind();
            }
        }

        public string DataMember
        {
            get { return dataMember; }
            set
            {
                dataMember = value ?? "";
                Bind();
            }
        }

        public int ItemCount
        {
            get { return list == null ? 0 : list.Count; }
        }

        public DataRepeaterItem CurrentItem
        {
            get { return currentIndex >= 0 && currentIndex < items.Count ? (DataRepeaterItem)items[currentIndex] : null; }
        }

        public int CurrentItemIndex
        {
            get { return currentIndex; }
            set
            {
                if (value < -1 || value >= ItemCount) throw new ArgumentOutOfRangeException("value");
                SetCurrent(value, true);
            }
        }

        private void SetCurrent(int index, bool moveSource)
        {
            if (index == currentIndex) return;
            currentIndex = index;
            for (int i = 0; i < items.Count; i++) ((DataRepeaterItem)items[i]).IsCurrent = i == index;
            if (moveSource && currency != null && index >= 0 && currency.Position != index) currency.Position = index;
            if (CurrentItem != null) ScrollControlIntoView(CurrentItem);
            var handler = CurrentItemIndexChanged;
            if (handler != null) handler(this, EventArgs.Empty);
        }

        protected override void OnBindingContextChanged(EventArgs e)
        {
            base.OnBindingContextChanged(e);
            if (dataSource != null && !(dataSource is BindingSource)) Bind();
        }

        private void Bind()
        {
            if (bindingList != null) bindingList.ListChanged -= OnListChanged;
            if (currency != null) currency.PositionChanged -= OnPositionChanged;
            bindingList = null;
            currency = null;
            list = null;
            if (dataSource != null)
            {
                var bs = dataSource as BindingSource;
                if (bs != null && string.IsNullOrEmpty(dataMember))
                {
                    list = bs;
                    currency = bs.CurrencyManager;
                }
                else
                {
                    list = ListBindingHelper.GetList(dataSource, dataMember) as IList;
                    if (BindingContext != null)
                    {
                        try { currency = BindingContext[dataSource, dataMember] as CurrencyManager; }
                        catch (ArgumentException) { currency = null; }
                    }
                }
                bindingList = list as IBindingList;
            }
            if (bindingList != null) bindingList.ListChanged += OnListChanged;
            if (currency != null) currency.PositionChanged += OnPositionChanged;
            Rebuild();
        }

        private void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (rebuilding) return;
            Rebuild();
            if (e.ListChangedType == ListChangedType.ItemDeleted)
            {
                var handler = ItemsRemoved;
                if (handler != null) handler(this, new DataRepeaterAddRemoveItemsEventArgs(e.NewIndex, 1));
            }
        }

        private void OnPositionChanged(object sender, EventArgs e)
        {
            if (currency != null && currency.Position < items.Count) SetCurrent(currency.Position, false);
        }

        /// <summary>Throws away the items and makes one new item per element of the list.</summary>
        private void Rebuild()
        {
            rebuilding = true;
            SuspendLayout();
            try
            {
                foreach (DataRepeaterItem old in items)
                {
                    Controls.Remove(old);
                    old.Dispose();
                }
                items.Clear();
                int count = ItemCount;
                int top = AutoScrollPosition.Y;
                // All rows get their own item, built at once, and DrawItem is raised once for each
                // item after the rebuild. The Power Packs control instead reuses items for the
                // visible rows and raises DrawItem as rows scroll into view.
                for (int i = 0; i < count; i++)
                {
                    var item = CreateItem(i);
                    item.Location = new Point(0, top + i * itemTemplate.Height);
                    items.Add(item);
                    Controls.Add(item);
                }
                int wanted = currency != null && currency.Position >= 0 ? currency.Position : (count > 0 ? 0 : -1);
                if (wanted >= count) wanted = count - 1;
                currentIndex = -2;
                SetCurrent(wanted, false);
            }
            finally
            {
                ResumeLayout();
                rebuilding = false;
            }
            for (int i = 0; i < items.Count; i++)
            {
                var handler = DrawItem;
                if (handler != null) handler(this, new DataRepeaterItemEventArgs((DataRepeaterItem)items[i]));
            }
        }

        private DataRepeaterItem CreateItem(int index)
        {
            var item = new DataRepeaterItem();
            item.ItemIndex = index;
            item.Size = new Size(Math.Max(ClientSize.Width, 1), itemTemplate.Height);
            item.BackColor = itemTemplate.BackColor;
            item.AllowDrop = itemTemplate.AllowDrop;
            item.BorderStyle = BorderStyle.FixedSingle;
            object element = list[index];
            foreach (Control template in itemTemplate.Controls)
                item.Controls.Add(CloneControl(template, element));
            int captured = index;
            item.Enter += delegate { if (captured < ItemCount) SetCurrent(captured, true); };
            HookMouseDown(item, captured);
            return item;
        }

        /// <summary>A click anywhere in an item makes it the current item.</summary>
        private void HookMouseDown(Control control, int index)
        {
            control.MouseDown += delegate { if (index < ItemCount) SetCurrent(index, true); };
            foreach (Control child in control.Controls) HookMouseDown(child, index);
        }

        private static readonly Type[] CopiedTypes =
        {
            typeof(string), typeof(Color), typeof(Font), typeof(Point), typeof(Size), typeof(Padding),
            typeof(Image), typeof(decimal), typeof(ContentAlignment)
        };

        /// <summary>A new control of the template's type with its simple properties, handlers and bound values.</summary>
        private Control CloneControl(Control template, object element)
        {
            var copy = (Control)Activator.CreateInstance(template.GetType());
            var props = TypeDescriptor.GetProperties(template);
            PropertyDescriptor valueProp = null;
            foreach (PropertyDescriptor p in props)
            {
                if (p.IsReadOnly || !p.IsBrowsable) continue;
                if (p.SerializationVisibility == DesignerSerializationVisibility.Hidden) continue;
                if (p.Name == "Value") { valueProp = p; continue; }
                if (p.Name == "Parent" || p.Name == "Site" || p.Name == "BindingContext") continue;
                Type t = p.PropertyType;
                if (!(t.IsPrimitive || t.IsEnum || Array.IndexOf(CopiedTypes, t) >= 0)) continue;
                try { p.SetValue(copy, p.GetValue(template)); }
                catch (Exception) { }
            }
            // Value after Minimum/Maximum, so a numeric control accepts it.
            if (valueProp != null)
            {
                try { valueProp.SetValue(copy, valueProp.GetValue(template)); }
                catch (Exception) { }
            }
            copy.Name = template.Name;
            copy.Tag = template.Tag;
            CopyHandlers(template, copy);
            // Bound values are copied into the new control once, when the item is built. An edit
            // made in an item is not written back to its element, unlike the Power Packs control,
            // where item controls stay bound to the data.
            foreach (Binding b in template.DataBindings)
                SetBound(copy, b.PropertyName, element, b.BindingMemberInfo.BindingField);
            // Children the control makes itself (e.g. a NumericUpDown's parts) are already in the copy.
            if (copy.Controls.Count == 0)
            {
                foreach (Control child in template.Controls)
                    copy.Controls.Add(CloneControl(child, element));
            }
            return copy;
        }

        private static void SetBound(Control target, string propertyName, object element, string field)
        {
            try
            {
                PropertyDescriptor source = TypeDescriptor.GetProperties(element).Find(field, true);
                PropertyDescriptor dest = TypeDescriptor.GetProperties(target).Find(propertyName, true);
                if (source == null || dest == null) return;
                object value = source.GetValue(element);
                if (value is DBNull) value = null;
                Type t = dest.PropertyType;
                if (typeof(Image).IsAssignableFrom(t))
                {
                    var bytes = value as byte[];
                    value = bytes != null && bytes.Length > 0 ? Image.FromStream(new MemoryStream(bytes)) : value as Image;
                }
                else if (t == typeof(string))
                {
                    value = value == null ? "" : Convert.ToString(value);
                }
                else if (value != null && !t.IsInstanceOfType(value))
                {
                    value = Convert.ChangeType(value, Nullable.GetUnderlyingType(t) ?? t);
                }
                if (value == null && t.IsValueType) return;
                dest.SetValue(target, value);
            }
            catch (Exception)
            {
                // A value that does not fit the control leaves the control's own value.
            }
        }

        /// <summary>Adds the template control's event handlers to the copy, so its handlers run for every item.</summary>
        private static void CopyHandlers(Control template, Control copy)
        {
            var eventsProp = typeof(Component).GetProperty("Events", BindingFlags.Instance | BindingFlags.NonPublic);
            var list = (EventHandlerList)eventsProp.GetValue(template, null);
            foreach (EventInfo ev in template.GetType().GetEvents())
            {
                Delegate handler = null;
                for (Type t = template.GetType(); t != null && handler == null; t = t.BaseType)
                {
                    const BindingFlags any = BindingFlags.Static | BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly;
                    foreach (string name in new[] { ev.Name, "Event" + ev.Name, ev.Name + "Event", "EVENT_" + ev.Name.ToUpperInvariant() })
                    {
                        FieldInfo f = t.GetField(name, any);
                        if (f == null) continue;
                        if (!f.IsStatic && typeof(Delegate).IsAssignableFrom(f.FieldType))
                            handler = f.GetValue(template) as Delegate;
                        else if (f.IsStatic && f.FieldType == typeof(object) && f.GetValue(null) != null)
                            handler = list[f.GetValue(null)];
                        if (handler != null) break;
                    }
                }
                if (handler == null || handler.GetType() != ev.EventHandlerType) continue;
                foreach (Delegate single in handler.GetInvocationList())
                {
                    // Only the program's handlers; Windows Forms' own (e.g. data binding's) stay with the template.
                    if (single.Method.DeclaringType != null && single.Method.DeclaringType.Assembly == typeof(Control).Assembly) continue;
                    try { ev.AddEventHandler(copy, single); }
                    catch (Exception) { }
                }
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            foreach (DataRepeaterItem item in items) item.Width = Math.Max(ClientSize.Width, 1);
        }
    }
}
