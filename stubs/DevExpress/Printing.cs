// Stand-in for DevExpress.XtraPrinting and DevExpress.XtraPrinting.Localization: the print
// enums, PaddingInfo, and the PreviewLocalizer whose texts the report preview window shows
// (the project's Chinese.XtraPrintingChinese overrides them).
using System;

namespace DevExpress.XtraPrinting
{
    public enum TextAlignment { MiddleCenter, MiddleLeft, MiddleRight }

    [Flags]
    public enum BorderSide { Left = 1, Top = 2, Right = 4, Bottom = 8, All = Left | Top | Right | Bottom }

    public enum ImageSizeMode { ZoomImage }

    /// <summary>Inner space of a report element, in units of which <c>dpi</c> make an inch.</summary>
    public struct PaddingInfo
    {
        internal readonly int Left, Right, Top, Bottom;
        internal readonly float Dpi;
        public PaddingInfo(int left, int right, int top, int bottom, float dpi)
        {
            Left = left; Right = right; Top = top; Bottom = bottom; Dpi = dpi;
        }
    }
}

namespace DevExpress.XtraPrinting.Localization
{
    /// <summary>Ids of the preview window's texts; the project names them only by number.</summary>
    public enum PreviewStringId { }

    public class PreviewLocalizer
    {
        static PreviewLocalizer active = new PreviewLocalizer();
        public static PreviewLocalizer Active { internal get => active; set => active = value ?? new PreviewLocalizer(); }

        public virtual string Language => "English";

        /// <summary>The preview window uses 5 (title), 11 (print), 25/27/29/31 (first/previous/next/last page), 37 (close).</summary>
        public virtual string GetLocalizedString(PreviewStringId id)
        {
            switch ((int)id)
            {
                case 5: return "Preview";
                case 11: return "Print";
                case 25: return "First Page";
                case 27: return "Previous Page";
                case 29: return "Next Page";
                case 31: return "Last Page";
                case 37: return "Close";
                default: return "";
            }
        }
    }
}
