// Stand-in for DevExpress.XtraEditors.Controls: editor buttons, look-up columns, the editors'
// enums and the editor Localizer (the project's ConvertDevExpressToChinese overrides it).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>
    /// Imitates the DevExpress editor types with only the members the project calls.
    /// ButtonPredefines holds three of the library's kinds, and look-up columns hide their field,
    /// caption and width, which DevExpress exposes as public properties.
    /// </summary>
    public enum ButtonPredefines { Combo, Glyph, Ellipsis }
    public enum TextEditStyles { Standard }
    public enum SearchMode { AutoFilter, AutoComplete }

    /// <summary>One button at the right of an editor; its Caption tells the ButtonClick handlers which one it is.</summary>
    public class EditorButton
    {
        /// <summary>
        /// These button settings and Caption are fixed at construction here, unlike DevExpress,
        /// where they are public settable properties.
        /// </summary>
        internal readonly ButtonPredefines Kind;
        internal readonly int Width;
        internal readonly bool Enabled;
        internal readonly bool Visible;
        internal readonly bool IsLeft;
        internal readonly Image Image;
        internal readonly string ToolTip;

        public EditorButton() : this(ButtonPredefines.Ellipsis) { }
        public EditorButton(ButtonPredefines kind) : this(kind, "", -1, true, true, false, HorzAlignment.Center, null) { }
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft, HorzAlignment appearance, Image image)
            : this(kind, caption, width, enabled, visible, isLeft, appearance, image, null, "") { }
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft, HorzAlignment appearance, Image image, KeyShortcut shortcut, string toolTip)
        {
            Kind = kind; Caption = caption ?? ""; Width = width; Enabled = enabled; Visible = visible;
            IsLeft = isLeft; Image = image; ToolTip = toolTip ?? "";
        }

        public string Caption { get; }

        /// <summary>Buttons that open the editor's drop-down (Combo, and the raw kind -7 the project uses).</summary>
        internal bool DropsDown => Kind == ButtonPredefines.Combo || (int)Kind == -7;
    }

    public class EditorButtonCollection : IEnumerable<EditorButton>
    {
        readonly List<EditorButton> list = new List<EditorButton>();
        internal event EventHandler Changed;
        public void AddRange(EditorButton[] buttons) { list.AddRange(buttons); Changed?.Invoke(this, EventArgs.Empty); }
        public IEnumerator<EditorButton> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public class ButtonPressedEventArgs : EventArgs
    {
        public ButtonPressedEventArgs(EditorButton button) { Button = button; }
        public EditorButton Button { get; }
    }

    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);

    /// <summary>A column of a LookUpEdit's drop-down list; width 0 hides it.</summary>
    public class LookUpColumnInfo
    {
        internal readonly string FieldName, Caption;
        internal readonly int Width;
        public LookUpColumnInfo(string fieldName, string caption, int width) { FieldName = fieldName; Caption = caption; Width = width; }
    }

    public class LookUpColumnInfoCollection : IEnumerable<LookUpColumnInfo>
    {
        readonly List<LookUpColumnInfo> list = new List<LookUpColumnInfo>();
        public void Clear() => list.Clear();
        public void Add(LookUpColumnInfo column) => list.Add(column);
        public IEnumerator<LookUpColumnInfo> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public enum StringId
    {
        DateEditToday, DateEditClear, ImagePopupEmpty, ImagePopupPicture, InvalidValueText,
        NavigatorAppendButtonHint, NavigatorCancelEditButtonHint, NavigatorEditButtonHint,
        NavigatorEndEditButtonHint, NavigatorFirstButtonHint, NavigatorLastButtonHint,
        NavigatorNextButtonHint, NavigatorNextPageButtonHint, NavigatorPreviousButtonHint,
        NavigatorPreviousPageButtonHint, NavigatorRemoveButtonHint, NavigatorTextStringFormat, OK,
        PictureEditMenuCopy, PictureEditMenuCut, PictureEditMenuDelete, PictureEditMenuLoad,
        PictureEditMenuPaste, PictureEditMenuSave, PictureEditOpenFileError,
        PictureEditOpenFileErrorCaption, PictureEditOpenFileTitle, PictureEditSaveFileFilter,
        PictureEditSaveFileTitle, TabHeaderButtonClose, TabHeaderButtonNext, TabHeaderButtonPrev,
        TextEditMenuCopy, TextEditMenuCut, TextEditMenuDelete, TextEditMenuPaste,
        TextEditMenuSelectAll, TextEditMenuUndo, UnknownPictureFormat,
        XtraMessageBoxAbortButtonText, XtraMessageBoxCancelButtonText,
        XtraMessageBoxIgnoreButtonText, XtraMessageBoxNoButtonText, XtraMessageBoxOkButtonText,
        XtraMessageBoxRetryButtonText, XtraMessageBoxYesButtonText
    }

    /// <summary>Texts of the editors (the DateEdit drop-down reads Today/Clear from the active one).</summary>
    public class Localizer
    {
        static Localizer active = new Localizer();
        /// <summary>
        /// Active can be read only inside this assembly here, unlike DevExpress, whose getter is
        /// public.
        /// </summary>
        public static Localizer Active { internal get => active; set => active = value ?? new Localizer(); }

        public virtual string GetLocalizedString(StringId id)
        {
            switch (id)
            {
                case StringId.DateEditToday: return "Today";
                case StringId.DateEditClear: return "Clear";
                case StringId.OK: return "OK";
                // Every id except DateEditToday, DateEditClear and OK comes back as its enum name
                // here, unlike DevExpress, which returns English texts.
                default: return id.ToString();
            }
        }
    }
}
