// Stand-in for the Telerik.WinControls.Themes theme components (a theme is a name only here; nothing is drawn from it).
using System.ComponentModel;

namespace Telerik.WinControls.Themes
{
    public class Office2010BlueTheme : Component
    {
        public void DeserializeTheme() { }
    }

    public class Office2010SilverTheme : Component
    {
        public void DeserializeTheme() { }
    }

    public class Office2007SilverTheme : Component
    {
        public void DeserializeTheme() { }
    }

    public class Office2010BlackTheme : Component { }
    public class Windows7Theme : Component { }
    public class TelerikMetroTheme : Component { }
}
