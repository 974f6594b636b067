// Stand-in for Telerik.WinControls.UI RadSplitContainer and SplitPanel (panels laid out side by side or stacked, with draggable splitters).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadSplitContainer : Control, ISupportInitialize
    {
        private Orientation orientation = Orientation.Vertical;
        private int splitterWidth = 4;
        private int dragIndex = -1;
        private int dragStart;

        public RadSplitContainer()
        {
            RootElement = new RootRadElement(this);
        }

        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }

        // Vertical: panels side by side; Horizontal: panels stacked.
        public Orientation Orientation
        {
            get { return orientation; }
            set { orientation = value; Cursor = value == Orientation.Vertical ? Cursors.VSplit : Cursors.HSplit; PerformLayout(); }
        }

        public int SplitterWidth
        {
            get { return splitterWidth; }
            set { splitterWidth = value; PerformLayout(); }
        }

        private List<SplitPanel> Panels()
        {
            var list = new List<SplitPanel>();
            foreach (Control c in Controls)
            {
                var p = c as SplitPanel;
                if (p != null && p.Visible) list.Add(p);
            }
            return list;
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            PerformLayout();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            var panels = Panels();
            if (panels.Count == 0) return;
            bool vertical = orientation == Orientation.Vertical;
            int total = (vertical ? ClientSize.Width : ClientSize.Height) - splitterWidth * (panels.Count - 1);
            if (total < 0) total = 0;
            float share = total / (float)panels.Count;
            int pos = 0;
            for (int i = 0; i < panels.Count; i++)
            {
                var p = panels[i];
                float scale = vertical ? p.SizeInfo.AutoSizeScale.Width : p.SizeInfo.AutoSizeScale.Height;
                int len = i == panels.Count - 1
                    ? (vertical ? ClientSize.Width : ClientSize.Height) - pos
                    : (int)Math.Round(share * (1 + scale));
                len = Math.Max(0, len);
                p.Bounds = vertical ? new Rectangle(pos, 0, len, ClientSize.Height) : new Rectangle(0, pos, ClientSize.Width, len);
                pos += len + splitterWidth;
            }
        }

        private int SplitterAt(Point pt)
        {
            var panels = Panels();
            for (int i = 0; i < panels.Count - 1; i++)
            {
                var b = panels[i].Bounds;
                int edge = orientation == Orientation.Vertical ? b.Right : b.Bottom;
                int at = orientation == Orientation.Vertical ? pt.X : pt.Y;
                if (at >= edge && at <= edge + splitterWidth) return i;
            }
            return -1;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            dragIndex = SplitterAt(e.Location);
            dragStart = orientation == Orientation.Vertical ? e.X : e.Y;
        }

        // Dragging a splitter moves size from one neighbouring panel to the other.
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (dragIndex < 0 || e.Button != MouseButtons.Left) return;
            var panels = Panels();
            int at = orientation == Orientation.Vertical ? e.X : e.Y;
            int total = (orientation == Orientation.Vertical ? ClientSize.Width : ClientSize.Height) - splitterWidth * (panels.Count - 1);
            if (total <= 0) return;
            float delta = (at - dragStart) / (total / (float)panels.Count);
            var a = panels[dragIndex].SizeInfo;
            var b = panels[dragIndex + 1].SizeInfo;
            if (orientation == Orientation.Vertical)
            {
                a.AutoSizeScale = new SizeF(a.AutoSizeScale.Width + delta, 0);
                b.AutoSizeScale = new SizeF(b.AutoSizeScale.Width - delta, 0);
            }
            else
            {
                a.AutoSizeScale = new SizeF(0, a.AutoSizeScale.Height + delta);
                b.AutoSizeScale = new SizeF(0, b.AutoSizeScale.Height - delta);
            }
            dragStart = at;
            PerformLayout();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            dragIndex = -1;
        }

        void ISupportInitialize.BeginInit() { SuspendLayout(); }
        void ISupportInitialize.EndInit() { ResumeLayout(true); }
    }

    // How much more (or less) than an even share of the container a panel takes.
    public class SplitPanelSizeInfo
    {
        private readonly SplitPanel owner;
        private SizeF autoSizeScale;
        internal SplitPanelSizeInfo(SplitPanel owner) { this.owner = owner; }

        public SizeF AutoSizeScale
        {
            get { return autoSizeScale; }
            set { autoSizeScale = value; if (owner.Parent != null) owner.Parent.PerformLayout(); }
        }

        public Size SplitterCorrection { get; set; }
    }

    public class SplitPanel : Panel, ISupportInitialize
    {
        public SplitPanel()
        {
            RootElement = new RootRadElement(this);
            SizeInfo = new SplitPanelSizeInfo(this);
        }

        public RootRadElement RootElement { get; private set; }
        public SplitPanelSizeInfo SizeInfo { get; private set; }
        public string ThemeName { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
