// Stand-in for DevExpress.Utils and DevExpress.LookAndFeel (appearance, key shortcut,
// alignment, look-and-feel settings): only what the project sets, kept as plain values.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum HorzAlignment { Center }

    public class KeyShortcut
    {
        internal readonly Keys Key;
        public KeyShortcut(Keys key) { Key = key; }
    }

    /// <summary>Editor appearance: the font the editor shows when Options.UseFont is set.</summary>
    public class AppearanceObject
    {
        public Font Font { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
    }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
    }
}

namespace DevExpress.LookAndFeel
{
    /// <summary>Skin settings; the stand-in draws plain Windows Forms controls whatever they say.</summary>
    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public bool UseWindowsXPTheme { get; set; }
    }
}
