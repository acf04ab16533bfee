// Stand-in for the DevExpress.XtraEditors editors (ButtonEdit, ComboBoxEdit, LookUpEdit, DateEdit,
// PopupContainerEdit, PopupContainerControl): a text box with the editor's buttons at its right
// and a drop-down, on plain Windows Forms controls.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>What the editors share: EditValue/Text, the buttons, ButtonClick, the drop-down.</summary>
    public abstract class EditorBase : Control
    {
        internal readonly MaskedTextBox box = new MaskedTextBox();
        readonly Panel buttons = new Panel { Dock = DockStyle.Right, Width = 0 };
        readonly RepositoryItem properties;
        object editValue;
        int showing;
        ToolStripDropDown dropDown;

        internal EditorBase(RepositoryItem properties)
        {
            this.properties = properties;
            box.Dock = DockStyle.Fill;
            box.TextChanged += (s, e) => { if (showing == 0) OnTextTyped(); OnTextChanged(e); };
            box.KeyPress += (s, e) => OnKeyPress(e);
            box.KeyDown += (s, e) => OnKeyDown(e);
            box.KeyUp += (s, e) => OnKeyUp(e);
            Controls.Add(box);
            Controls.Add(buttons);
            properties.Changed += (s, e) => ApplyProperties();
            Size = new Size(100, 20);
        }

        public event EventHandler EditValueChanged;
        public event ButtonPressedEventHandler ButtonClick;

        public object EditValue
        {
            get => editValue;
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                ShowValue();
                OnEditValueChanged();
            }
        }

        public override string Text
        {
            get => box.Text;
            set => box.Text = value ?? "";
        }

        public void SelectAll() => box.SelectAll();

        /// <summary>Sets the value from what the user (or code through Text) put in the box; the box keeps its text.</summary>
        internal void SetValueFromText(object value)
        {
            if (Equals(editValue, value)) return;
            editValue = value;
            OnEditValueChanged();
        }

        internal void ShowValue()
        {
            showing++;
            try { box.Text = FormatValue(editValue); } finally { showing--; }
        }

        internal virtual string FormatValue(object value) => value == null ? "" : Convert.ToString(value);

        /// <summary>The box text changed other than by showing EditValue.</summary>
        internal virtual void OnTextTyped() => SetValueFromText(box.Text);

        internal virtual void OnEditValueChanged()
        {
            if (!properties.Initializing) EditValueChanged?.Invoke(this, EventArgs.Empty);
        }

        internal RepositoryItem Item => properties;

        internal virtual void ApplyProperties()
        {
            // Only the appearance font is applied in this stub, and other appearance settings such
            // as colors are ignored, while DevExpress applies them to the editor.
            if (properties.Appearance.Options.UseFont && properties.Appearance.Font != null) box.Font = properties.Appearance.Font;
            buttons.Controls.Clear();
            int width = 0;
            foreach (var b in properties.Buttons.Reverse())
            {
                if (!b.Visible) continue;
                // Predefined kinds other than Ellipsis and drop-down show their Caption text here,
                // while DevExpress draws each predefined kind's glyph.
                var text = b.DropsDown ? "▼" : b.Kind == ButtonPredefines.Ellipsis ? "..." : b.Caption;
                var btn = new ButtonPart { Text = text, Enabled = b.Enabled, Dock = DockStyle.Left, Tag = b };
                btn.Width = b.Width > 0 ? b.Width : Math.Max(18, TextRenderer.MeasureText(text, Font).Width + 6);
                btn.Click += (s, e) => PressButton((EditorButton)((Control)s).Tag);
                buttons.Controls.Add(btn);
                width += btn.Width;
            }
            buttons.Width = width;
        }

        internal void PressButton(EditorButton button)
        {
            ButtonClick?.Invoke(this, new ButtonPressedEventArgs(button));
            if (button.DropsDown) OpenPopup();
        }

        /// <summary>Opens the editor's drop-down; editors without one do nothing.</summary>
        internal virtual void OpenPopup() { }

        internal void ShowDropDown(Control content)
        {
            if (dropDown == null)
            {
                dropDown = new ToolStripDropDown { Padding = Padding.Empty };
                dropDown.Items.Add(new ToolStripControlHost(content) { Margin = Padding.Empty, Padding = Padding.Empty, AutoSize = false });
                content.Font = Font; // the host gives it the drop-down's larger font, which the content was not sized for
            }
            content.Visible = true;
            dropDown.Items[0].Size = content.Size;
            dropDown.Show(this, new Point(0, Height));
        }

        internal void CloseDropDown() => dropDown?.Close();

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); box.Focus(); }

        /// <summary>An editor button, drawn here because Mono leaves the text off buttons this small.</summary>
        internal sealed class ButtonPart : Control
        {
            bool pressed;
            public ButtonPart() { SetStyle(ControlStyles.Selectable, false); ResizeRedraw = true; }
            protected override void OnMouseDown(MouseEventArgs e) { base.OnMouseDown(e); pressed = true; Invalidate(); }
            protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); pressed = false; Invalidate(); }
            protected override void OnPaint(PaintEventArgs e)
            {
                ControlPaint.DrawButton(e.Graphics, ClientRectangle, !Enabled ? ButtonState.Inactive : pressed ? ButtonState.Pushed : ButtonState.Normal);
                var image = (Tag as EditorButton)?.Image;
                if (image != null && image.Width > 1) e.Graphics.DrawImage(image, 2, (Height - image.Height) / 2);
                using (var format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                using (var brush = new SolidBrush(Enabled ? ForeColor : SystemColors.GrayText))
                    e.Graphics.DrawString(Text, Font, brush, ClientRectangle, format);
            }
        }
    }

    public class ButtonEdit : EditorBase
    {
        public ButtonEdit() : base(new RepositoryItemButtonEdit()) { }
        public RepositoryItemButtonEdit Properties => (RepositoryItemButtonEdit)Item;

        internal override void ApplyProperties()
        {
            base.ApplyProperties();
            var mask = Properties.Mask;
            var text = Text;
            // Only Regular masks take effect here, and only as digits and literals; any other
            // MaskType leaves the box without a mask, whereas DevExpress enforces numeric,
            // date-time and other mask types.
            var wanted = mask.MaskType == MaskType.Regular ? MaskFromRegular(mask.EditMask ?? "") : "";
            if (box.Mask == wanted) return;
            box.Mask = wanted;
            box.PromptChar = '_';
            box.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
            Text = text;
        }

        /// <summary>The regular mask the project uses is digits (\\d) and literals; MaskedTextBox writes them as 0 and \\x.</summary>
        static string MaskFromRegular(string regular)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < regular.Length; i++)
            {
                char c = regular[i];
                if (c == '\\' && i + 1 < regular.Length)
                {
                    char n = regular[++i];
                    // Every escape other than \d, and every other character, including
                    // regular-expression syntax such as brackets, alternation and repetition,
                    // becomes a literal here. DevExpress's Regular mask interprets that syntax.
                    sb.Append(n == 'd' ? "0" : "\\" + n);
                }
                else sb.Append("\\" + c);
            }
            return sb.ToString();
        }
    }

    public class ComboBoxEdit : EditorBase
    {
        ListBox list;
        public ComboBoxEdit() : base(new RepositoryItemComboBox()) { }
        public RepositoryItemComboBox Properties => (RepositoryItemComboBox)Item;

        internal override void OpenPopup()
        {
            if (list == null)
            {
                list = new ListBox { IntegralHeight = false };
                list.Click += (s, e) => { if (list.SelectedItem != null) Text = Convert.ToString(list.SelectedItem); CloseDropDown(); };
            }
            list.Items.Clear();
            foreach (var item in Properties.Items) list.Items.Add(item);
            list.Size = new Size(Width, Math.Min(200, Math.Max(1, list.Items.Count) * list.ItemHeight + 4));
            ShowDropDown(list);
        }
    }

    /// <summary>Shows the DisplayMember of the DataSource row whose ValueMember equals EditValue.</summary>
    public class LookUpEdit : EditorBase
    {
        ListView list;
        public LookUpEdit() : base(new RepositoryItemLookUpEdit()) { }
        public RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)Item;

        IEnumerable Rows()
        {
            object source = Properties.DataSource;
            if (source is IListSource listSource) source = listSource.GetList();
            return source as IEnumerable ?? new object[0];
        }

        static object Field(object row, string member)
        {
            if (string.IsNullOrEmpty(member)) return row;
            var p = TypeDescriptor.GetProperties(row).Find(member, true);
            return p?.GetValue(row);
        }

        static bool Same(object a, object b) => Equals(a, b) || (a != null && b != null && Convert.ToString(a) == Convert.ToString(b));

        internal override string FormatValue(object value)
        {
            if (value == null || value is DBNull) return Properties.NullText;
            foreach (var row in Rows())
                if (Same(Field(row, Properties.ValueMember), value)) return Convert.ToString(Field(row, Properties.DisplayMember));
            return Properties.NullText;
        }

        internal override void OnTextTyped()
        {
            foreach (var row in Rows())
                if (Convert.ToString(Field(row, Properties.DisplayMember)) == Text) { SetValueFromText(Field(row, Properties.ValueMember)); return; }
            if (Text == "") SetValueFromText(null);
            else if (Properties.ImmediatePopup && box.Focused) OpenPopup();
        }

        internal override void ApplyProperties()
        {
            base.ApplyProperties();
            ShowValue();
        }

        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);
            ShowValue();
        }

        internal override void OpenPopup()
        {
            if (list == null)
            {
                list = new ListView { View = View.Details, FullRowSelect = true, HideSelection = false, MultiSelect = false, HeaderStyle = ColumnHeaderStyle.Nonclickable };
                list.Click += (s, e) => Choose();
                list.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) Choose(); };
            }
            var columns = Properties.Columns.Where(c => c.Width > 0).ToList();
            if (columns.Count == 0) columns.Add(new LookUpColumnInfo(Properties.DisplayMember, "", Width));
            list.BeginUpdate();
            list.Columns.Clear();
            list.Items.Clear();
            foreach (var c in columns) list.Columns.Add(c.Caption, c.Width);
            string typed = box.Focused ? Text : "";
            foreach (var row in Rows())
            {
                string shown = Convert.ToString(Field(row, Properties.DisplayMember));
                if (Properties.SearchMode == SearchMode.AutoFilter && typed != "" && !shown.Contains(typed)) continue;
                var item = new ListViewItem(Convert.ToString(Field(row, columns[0].FieldName))) { Tag = row };
                foreach (var c in columns.Skip(1)) item.SubItems.Add(Convert.ToString(Field(row, c.FieldName)));
                list.Items.Add(item);
            }
            list.EndUpdate();
            list.Size = new Size(Math.Max(Width, Properties.PopupWidth), 200);
            ShowDropDown(list);
            box.Focus();
        }

        void Choose()
        {
            if (list.SelectedItems.Count == 0) return;
            EditValue = Field(list.SelectedItems[0].Tag, Properties.ValueMember);
            ShowValue();
            CloseDropDown();
        }
    }

    /// <summary>A date editor whose drop-down is a month of days; DateTime is EditValue as a date.</summary>
    public class DateEdit : EditorBase
    {
        Panel popup;
        CalendarPart calendar;
        public DateEdit() : base(new RepositoryItemDateEdit()) { }
        public RepositoryItemDateEdit Properties => (RepositoryItemDateEdit)Item;

        public event EventHandler DateTimeChanged;

        public DateTime DateTime
        {
            get => EditValue is DateTime d ? d : DateTime.MinValue;
            set => EditValue = value;
        }

        /// <summary>
        /// Dates always show as yyyy-MM-dd in this stub, while DevExpress formats them by the
        /// editor's display format settings and culture.
        /// </summary>
        internal override string FormatValue(object value) => value is DateTime d ? d.ToString("yyyy-MM-dd") : Convert.ToString(value);

        internal override void OnTextTyped()
        {
            if (DateTime.TryParse(Text, out var d)) SetValueFromText(d);
        }

        internal override void OnEditValueChanged()
        {
            base.OnEditValueChanged();
            if (!Item.Initializing) DateTimeChanged?.Invoke(this, EventArgs.Empty);
        }

        public void ShowPopup() => OpenPopup();

        internal override void OpenPopup()
        {
            if (popup == null)
            {
                calendar = new CalendarPart();
                calendar.DatePicked += (s, e) => { DateTime = calendar.Picked; CloseDropDown(); };
                var today = new ButtonPart { Top = calendar.Height + 2, Left = 4, Width = 70, Height = 23 };
                var clear = new ButtonPart { Top = calendar.Height + 2, Left = 80, Width = 70, Height = 23 };
                today.Click += (s, e) => { DateTime = DateTime.Today; CloseDropDown(); };
                clear.Click += (s, e) => { EditValue = null; CloseDropDown(); };
                popup = new Panel { Size = new Size(calendar.Width, calendar.Height + today.Height + 4), BackColor = SystemColors.Window };
                popup.Controls.AddRange(new Control[] { calendar, today, clear });
                popup.Tag = new[] { today, clear };
            }
            var buttons = (ButtonPart[])popup.Tag;
            buttons[0].Text = Localizer.Active.GetLocalizedString(StringId.DateEditToday);
            buttons[1].Text = Localizer.Active.GetLocalizedString(StringId.DateEditClear);
            calendar.Show(EditValue is DateTime d ? d : DateTime.Today);
            ShowDropDown(popup);
        }

        /// <summary>A month of days to pick from (Mono's MonthCalendar draws no days here), with arrows to the previous and next month.</summary>
        sealed class CalendarPart : Control
        {
            const int CellW = 26, CellH = 20, Head = 22;
            DateTime month, selected;
            internal DateTime Picked;
            internal event EventHandler DatePicked;

            public CalendarPart() { Size = new Size(CellW * 7, Head + CellH * 7); DoubleBuffered = true; BackColor = SystemColors.Window; }

            internal void Show(DateTime date) { selected = date.Date; month = new DateTime(date.Year, date.Month, 1); Invalidate(); }

            /// <summary>
            /// Weeks always start on Sunday here, because the first cell goes back to the Sunday
            /// before the 1st; the DevExpress calendar follows the configured or culture's first
            /// day of week.
            /// </summary>
            DateTime FirstCell => month.AddDays(-(int)month.DayOfWeek);

            protected override void OnPaint(PaintEventArgs e)
            {
                var g = e.Graphics;
                using (var format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                {
                    g.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, Width, Head);
                    g.DrawString("◀", Font, SystemBrushes.ActiveCaptionText, new Rectangle(0, 0, Head, Head), format);
                    g.DrawString("▶", Font, SystemBrushes.ActiveCaptionText, new Rectangle(Width - Head, 0, Head, Head), format);
                    g.DrawString(month.ToString("yyyy-MM"), Font, SystemBrushes.ActiveCaptionText, new Rectangle(0, 0, Width, Head), format);
                    var names = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortestDayNames;
                    for (int c = 0; c < 7; c++) g.DrawString(names[c], Font, SystemBrushes.GrayText, new Rectangle(c * CellW, Head, CellW, CellH), format);
                    for (int i = 0; i < 42; i++)
                    {
                        var day = FirstCell.AddDays(i);
                        var r = new Rectangle(i % 7 * CellW, Head + CellH * (1 + i / 7), CellW, CellH);
                        if (day == selected) g.FillRectangle(SystemBrushes.Highlight, r);
                        var brush = day == selected ? SystemBrushes.HighlightText : day.Month == month.Month ? SystemBrushes.WindowText : SystemBrushes.GrayText;
                        g.DrawString(day.Day.ToString(), Font, brush, r, format);
                    }
                }
            }

            protected override void OnMouseClick(MouseEventArgs e)
            {
                base.OnMouseClick(e);
                if (e.Y < Head)
                {
                    if (e.X < Head) month = month.AddMonths(-1);
                    else if (e.X > Width - Head) month = month.AddMonths(1);
                    Invalidate();
                }
                else if (e.Y >= Head + CellH)
                {
                    Picked = FirstCell.AddDays((e.Y - Head - CellH) / CellH * 7 + Math.Min(6, e.X / CellW));
                    DatePicked?.Invoke(this, EventArgs.Empty);
                }
            }
        }
    }

    /// <summary>Drops down its Properties.PopupControl.</summary>
    public class PopupContainerEdit : EditorBase
    {
        public PopupContainerEdit() : base(new RepositoryItemPopupContainerEdit()) { }
        public RepositoryItemPopupContainerEdit Properties => (RepositoryItemPopupContainerEdit)Item;

        internal override void OpenPopup()
        {
            if (Properties.PopupControl != null) ShowDropDown(Properties.PopupControl);
        }
    }

    /// <summary>The panel a PopupContainerEdit drops down; hidden until then.</summary>
    public class PopupContainerControl : Panel, ISupportInitialize
    {
        public PopupContainerControl() { BorderStyle = BorderStyle.FixedSingle; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
