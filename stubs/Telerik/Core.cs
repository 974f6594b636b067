// Stand-in for Telerik.WinControls core types: theme service, element visibility, root element, message box.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls
{
    public static class ThemeResolutionService
    {
        // Themes are not drawn by the stand-in; the name is kept so it can be read back.
        public static string ApplicationThemeName { get; set; }
    }

    public enum ElementVisibility { Visible, Hidden, Collapsed }

    public enum RadAutoSizeMode { Auto, FitToAvailableSize, WrapAroundChildren }

    // The root element of a control: the layout hints the designer files set on it.
    public class RootRadElement
    {
        private readonly Control owner;
        internal RootRadElement(Control owner) { this.owner = owner; }

        public Size MinSize
        {
            get { return owner.MinimumSize; }
            set { owner.MinimumSize = value; }
        }
        public Size MaxSize
        {
            get { return owner.MaximumSize; }
            set { owner.MaximumSize = value; }
        }
        public Padding Padding
        {
            get { return owner.Padding; }
            set { owner.Padding = value; }
        }
        public Color ForeColor
        {
            get { return owner.ForeColor; }
            set { owner.ForeColor = value; }
        }
        public RadAutoSizeMode AutoSizeMode { get; set; }
        /// <summary>
        /// ApplyShapeToControl, AutoSizeMode and StretchVertically are only stored here, while
        /// Telerik uses them to shape and lay out the control.
        /// </summary>
        public bool ApplyShapeToControl { get; set; }
        public bool StretchVertically { get; set; }
    }

    public class RadPropertyChangedEventArgs : EventArgs
    {
        internal RadPropertyChangedEventArgs(RadProperty property) { Property = property; }
        public RadProperty Property { get; private set; }
    }

    public delegate void RadPropertyChangedEventHandler(object sender, RadPropertyChangedEventArgs e);

    public enum RadMessageIcon { None, Info, Question, Exclamation, Error }

    // Asks the user through the Windows Forms message box and returns the button pressed.
    public static class RadMessageBox
    {
        private static string themeName;

        /// <summary>
        /// The name is kept but never read by Show, which always opens the plain Windows dialog
        /// instead of a themed Telerik one.
        /// </summary>
        public static void SetThemeName(string name) { themeName = name; }

        public static DialogResult Show(string text)
        {
            return MessageBox.Show(text);
        }

        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons)
        {
            return MessageBox.Show(text, caption, buttons);
        }

        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon)
        {
            return MessageBox.Show(text, caption, buttons, ToIcon(icon));
        }

        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon)
        {
            return MessageBox.Show(owner, text, caption, buttons, ToIcon(icon));
        }

        private static MessageBoxIcon ToIcon(RadMessageIcon icon)
        {
            switch (icon)
            {
                case RadMessageIcon.Info: return MessageBoxIcon.Information;
                case RadMessageIcon.Question: return MessageBoxIcon.Question;
                case RadMessageIcon.Exclamation: return MessageBoxIcon.Exclamation;
                case RadMessageIcon.Error: return MessageBoxIcon.Error;
                default: return MessageBoxIcon.None;
            }
        }
    }
}
