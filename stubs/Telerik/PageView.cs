// Stand-in for Telerik.WinControls.UI RadPageView and RadPageViewPage (a row of page buttons that switches pages).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    /// <summary>
    /// Telerik's PageViewMode also has Outlook, ExplorerBar and Backstage modes, and this stub
    /// knows only these two values.
    /// </summary>
    public enum PageViewMode { Strip, Stack }

    public class RadPageView : Panel, ISupportInitialize
    {
        private readonly FlowLayoutPanel strip;
        private RadPageViewPage selectedPage;

        public RadPageView()
        {
            strip = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = true };
            Controls.Add(strip);
            Pages = new RadPageViewPageCollection(this);
        }

        /// <summary>
        /// Unlike Telerik's page collection, this one has no Add or Remove, so a page joins or
        /// leaves only through Controls, where the button and selection are handled.
        /// </summary>
        public RadPageViewPageCollection Pages { get; private set; }
        /// <summary>
        /// ThemeName and ViewMode are only stored in this stub: every mode shows a wrapped row of
        /// flat buttons above the page, whereas Telerik restyles and lays out the view by theme and
        /// mode.
        /// </summary>
        public string ThemeName { get; set; }
        public PageViewMode ViewMode { get; set; }

        public RadPageViewPage SelectedPage
        {
            get { return selectedPage; }
            set
            {
                if (value == selectedPage || (value != null && value.Parent != this)) return;
                Show(value, true);
            }
        }

        // The first page added is shown without SelectedPageChanged, as no page was chosen.
        private void Show(RadPageViewPage page, bool raise)
        {
            selectedPage = page;
            foreach (var p in Pages)
            {
                p.Visible = p == page;
                p.Item.Button.Font = new Font(Font, p == page ? FontStyle.Bold : FontStyle.Regular);
            }
            if (raise && SelectedPageChanged != null) SelectedPageChanged(this, EventArgs.Empty);
        }

        public event EventHandler SelectedPageChanged;

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            var page = e.Control as RadPageViewPage;
            if (page == null) return;
            page.Dock = DockStyle.Fill;
            page.BringToFront();
            strip.Controls.Add(page.Item.Button);
            // a click on a page's button selects the page and is a click on the page view
            page.Item.Button.Click += (s, a) => { SelectedPage = page; OnClick(a); };
            if (selectedPage == null) Show(page, false); else page.Visible = false;
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            var page = e.Control as RadPageViewPage;
            if (page == null) return;
            strip.Controls.Remove(page.Item.Button);
            if (page == selectedPage)
            {
                selectedPage = null;
                foreach (var p in Pages) { Show(p, true); break; }
            }
        }

        // A page whose strip item is hidden cannot stay the one shown.
        internal void OnItemHidden(RadPageViewPage page)
        {
            if (page != selectedPage) return;
            foreach (var p in Pages)
                if (p.Item.Visibility == ElementVisibility.Visible) { SelectedPage = p; return; }
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadPageViewPageCollection : IEnumerable<RadPageViewPage>
    {
        private readonly RadPageView owner;
        internal RadPageViewPageCollection(RadPageView owner) { this.owner = owner; }

        private List<RadPageViewPage> List()
        {
            var list = new List<RadPageViewPage>();
            for (int i = owner.Controls.Count - 1; i >= 0; i--)
            {
                var p = owner.Controls[i] as RadPageViewPage;
                if (p != null) list.Add(p);
            }
            return list;
        }

        // The page with that name; Nothing when there is none.
        public RadPageViewPage this[string name]
        {
            get
            {
                foreach (var p in List()) if (p.Name == name) return p;
                return null;
            }
        }

        public IEnumerator<RadPageViewPage> GetEnumerator() { return List().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class RadPageViewPage : Panel
    {
        public RadPageViewPage()
        {
            Item = new RadPageViewItem(this);
        }

        public RadPageViewItem Item { get; private set; }

        public override string Text
        {
            get { return base.Text; }
            // The button takes the page's name too, so a form's label pass gives it the page's text.
            set { base.Text = value; Item.Button.Text = value; Item.Button.Name = Name; }
        }
    }

    // The page's button in the strip.
    public class RadPageViewItem
    {
        private readonly RadPageViewPage page;
        private ElementVisibility visibility;

        internal RadPageViewItem(RadPageViewPage page)
        {
            this.page = page;
            Button = new Button { AutoSize = true, FlatStyle = FlatStyle.Flat, Margin = new Padding(1, 2, 1, 0) };
        }

        internal Button Button { get; private set; }

        public ElementVisibility Visibility
        {
            get { return visibility; }
            set
            {
                visibility = value;
                Button.Visible = value == ElementVisibility.Visible;
                var view = page.Parent as RadPageView;
                if (view != null && value != ElementVisibility.Visible) view.OnItemHidden(page);
            }
        }

        public bool Enabled
        {
            get { return Button.Enabled; }
            set { Button.Enabled = value; }
        }
    }
}
