// Stand-in for the simple Telerik.WinControls.UI controls (form, label, button, text boxes, check box, panels, editors, progress bar, menu item).
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadForm : Form, ISupportInitialize
    {
        public RadForm() { RootElement = new RootRadElement(this); }
        public RootRadElement RootElement { get; private set; }
        /// <summary>
        /// ThemeName on these controls is only stored and no theme is applied, whereas Telerik's
        /// controls restyle themselves from the named theme.
        /// </summary>
        public string ThemeName { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // Text that starts with <html> is shown with its tags taken out and <br> as a line break.
    internal static class HtmlLikeText
    {
        internal static bool IsHtml(string text)
        {
            return text != null && text.TrimStart().StartsWith("<html>", StringComparison.OrdinalIgnoreCase);
        }

        internal static string ToPlain(string text)
        {
            if (!IsHtml(text)) return text;
            // Only <br> survives, as a line break; every other tag is dropped along with its
            // effect. Telerik's HTML-like text would instead draw tags such as bold, colour and
            // size as formatting.
            var t = System.Text.RegularExpressions.Regex.Replace(text, @"<br\s*/?>", "\n", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            t = System.Text.RegularExpressions.Regex.Replace(t, "<[^>]*>", "");
            return System.Net.WebUtility.HtmlDecode(t);
        }
    }

    public class RadLabel : Label, ISupportInitialize
    {
        public RadLabel()
        {
            AutoSize = true;
            RootElement = new RootRadElement(this);
        }

        public override Size GetPreferredSize(Size proposedSize)
        {
            if (!HtmlLikeText.IsHtml(Text)) return base.GetPreferredSize(proposedSize);
            var size = TextRenderer.MeasureText(HtmlLikeText.ToPlain(Text), Font);
            return new Size(size.Width + Padding.Horizontal, size.Height + Padding.Vertical);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (!HtmlLikeText.IsHtml(Text)) { base.OnPaint(e); return; }
            TextRenderer.DrawText(e.Graphics, HtmlLikeText.ToPlain(Text), Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText,
                TextFormatFlags.Left | TextFormatFlags.Top | TextFormatFlags.WordBreak);
        }
        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }
        public TextImageRelation TextImageRelation { get; set; }
        public bool AutoScroll { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadButton : Button, ISupportInitialize
    {
        public RadButton() { RootElement = new RootRadElement(this); }
        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadTextBox : TextBox, ISupportInitialize
    {
        public RadTextBox() { RootElement = new RootRadElement(this); }
        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadTextBoxControl : TextBox, ISupportInitialize
    {
        public string ThemeName { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class StateChangedEventArgs : EventArgs
    {
    }

    public delegate void StateChangedEventHandler(object sender, StateChangedEventArgs args);

    public class RadCheckBox : CheckBox, ISupportInitialize
    {
        public string ThemeName { get; set; }
        public bool TextWrap { get; set; }
        public event StateChangedEventHandler ToggleStateChanged;
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            // These event args carry no state, unlike Telerik's, which give the new ToggleState; a
            // handler has to read Checked. Only the two states of a plain CheckBox exist here.
            if (ToggleStateChanged != null) ToggleStateChanged(this, new StateChangedEventArgs());
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadGroupBox : GroupBox, ISupportInitialize
    {
        public string ThemeName { get; set; }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // A panel that shows its text.
    public class RadPanel : Panel, ISupportInitialize
    {
        private ContentAlignment textAlignment = ContentAlignment.MiddleLeft;

        public RadPanel()
        {
            RootElement = new RootRadElement(this);
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }

        public ContentAlignment TextAlignment
        {
            get { return textAlignment; }
            set { textAlignment = value; Invalidate(); }
        }

        [Browsable(true)]
        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value; Invalidate(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var flags = TextFormatFlags.WordBreak;
            switch (textAlignment)
            {
                case ContentAlignment.TopCenter: case ContentAlignment.MiddleCenter: case ContentAlignment.BottomCenter: flags |= TextFormatFlags.HorizontalCenter; break;
                case ContentAlignment.TopRight: case ContentAlignment.MiddleRight: case ContentAlignment.BottomRight: flags |= TextFormatFlags.Right; break;
            }
            switch (textAlignment)
            {
                case ContentAlignment.MiddleLeft: case ContentAlignment.MiddleCenter: case ContentAlignment.MiddleRight: flags |= TextFormatFlags.VerticalCenter; break;
                case ContentAlignment.BottomLeft: case ContentAlignment.BottomCenter: case ContentAlignment.BottomRight: flags |= TextFormatFlags.Bottom; break;
            }
            TextRenderer.DrawText(e.Graphics, HtmlLikeText.ToPlain(Text), Font, ClientRectangle, ForeColor, flags);
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadSpinEditor : NumericUpDown, ISupportInitialize
    {
        public RadSpinEditor() { RootElement = new RootRadElement(this); }
        public RootRadElement RootElement { get; private set; }
        public string ThemeName { get; set; }

        public bool ShowBorder
        {
            get { return BorderStyle != BorderStyle.None; }
            set { BorderStyle = value ? BorderStyle.Fixed3D : BorderStyle.None; }
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // A date picker that can show no date: SetToNullValue blanks it and sets its value to the earliest date.
    public class RadDateTimePicker : DateTimePicker, ISupportInitialize
    {
        private bool isNull;
        private DateTimePickerFormat savedFormat;
        private string savedCustomFormat;

        public string ThemeName { get; set; }

        public void SetToNullValue()
        {
            if (!isNull)
            {
                savedFormat = Format;
                savedCustomFormat = CustomFormat;
            }
            isNull = true;
            Value = MinDate;
            Format = DateTimePickerFormat.Custom;
            CustomFormat = " ";
        }

        protected override void OnValueChanged(EventArgs eventargs)
        {
            if (isNull && Value != MinDate)
            {
                isNull = false;
                Format = savedFormat;
                CustomFormat = savedCustomFormat;
            }
            base.OnValueChanged(eventargs);
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // A progress bar that writes its text over the bar.
    public class RadProgressBar : Control, ISupportInitialize
    {
        private int value1;
        /// <summary>
        /// The range is fixed at 0 to 100, whereas Telerik's bar has settable Minimum and Maximum.
        /// Any Value1 outside 0 to 100 therefore throws here. For example, 50 on a bar 102 pixels
        /// wide fills (102 - 2) * 50 / 100 = 50 pixels.
        /// </summary>
        private const int minimum = 0;
        private const int maximum = 100;

        public RadProgressBar()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
        }

        public string ThemeName { get; set; }

        public int Value1
        {
            get { return value1; }
            set
            {
                if (value < minimum || value > maximum) throw new ArgumentOutOfRangeException("value");
                value1 = value;
                Invalidate();
                Update();
            }
        }

        // Look of the vendor's bar that this plain bar does not draw.
        public Color SeparatorColor1 { get; set; }
        public Color SeparatorColor2 { get; set; }
        public Color SeparatorColor3 { get; set; }
        public Color SeparatorColor4 { get; set; }
        public int ImageIndex { get; set; }
        public string ImageKey { get; set; }
        public ImageLayout ImageLayout { get; set; }

        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value; Invalidate(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var r = ClientRectangle;
            e.Graphics.Clear(SystemColors.Window);
            int span = Math.Max(1, maximum - minimum);
            int w = (int)((long)(r.Width - 2) * (value1 - minimum) / span);
            using (var b = new SolidBrush(SystemColors.Highlight))
                e.Graphics.FillRectangle(b, r.X + 1, r.Y + 1, w, r.Height - 2);
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid);
            TextRenderer.DrawText(e.Graphics, Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    // A text box with a button that picks a folder; Value is the path.
    public class RadBrowseEditor : UserControl, ISupportInitialize
    {
        private readonly TextBox box;
        private readonly Button browse;

        public RadBrowseEditor()
        {
            // The real editor's button is an element, not a child control with a caption, so the
            // program's caption lookup must not see one: the "..." is drawn, not the Text.
            browse = new Button { Dock = DockStyle.Right, Width = 28 };
            browse.Paint += (s, e) => TextRenderer.DrawText(e.Graphics, "...", browse.Font, browse.ClientRectangle, browse.ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            box = new TextBox { Dock = DockStyle.Fill };
            Controls.Add(box);
            Controls.Add(browse);
            Height = box.PreferredHeight;
            browse.Click += (s, e) =>
            {
                using (var dlg = new FolderBrowserDialog { SelectedPath = box.Text })
                    if (dlg.ShowDialog(this) == DialogResult.OK) box.Text = dlg.SelectedPath;
            };
        }

        public string ThemeName { get; set; }

        public string Value
        {
            get { return box.Text; }
            set { box.Text = value; }
        }

        [Browsable(true)]
        public override string Text
        {
            get { return box.Text; }
            set { box.Text = value; }
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RadMenuItem : ToolStripMenuItem
    {
        public ElementVisibility Visibility
        {
            get { return Available ? ElementVisibility.Visible : ElementVisibility.Collapsed; }
            // Hidden and Collapsed both make the item unavailable here, so it takes no space in
            // the menu; in Telerik a Hidden element is not drawn but keeps its space.
            set { Available = value == ElementVisibility.Visible; }
        }

        // Turned text is not drawn by this stand-in.
        public float AngleTransform { get; set; }
    }
}
