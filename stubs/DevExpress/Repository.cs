// Stand-in for DevExpress.XtraEditors.Repository and .Mask: the settings objects behind each
// editor's Properties. EndInit (and changes made after it) hand the settings to the editor.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { Regular }

    public class MaskProperties
    {
        public string EditMask { get; set; } = "";
        /// <summary>
        /// A new MaskProperties reports Regular here, because Regular is the first and only member
        /// of this enum; in DevExpress the enum has more members (None, Numeric, DateTime, RegEx,
        /// Simple and others), and a new mask's MaskType is None.
        /// </summary>
        public MaskType MaskType { get; set; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : ISupportInitialize
    {
        int initCount;
        internal event EventHandler Changed;

        public RepositoryItem() { Buttons.Changed += (s, e) => OnChanged(); }

        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public AppearanceObject Appearance { get; } = new AppearanceObject();

        /// <summary>True between BeginInit and EndInit: the editor raises no value events then.</summary>
        internal bool Initializing => initCount > 0;

        public void BeginInit() { initCount++; }
        public void EndInit() { if (initCount > 0) initCount--; OnChanged(); }

        internal void OnChanged() { if (initCount == 0) Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class RepositoryItemButtonEdit : RepositoryItem
    {
        public MaskProperties Mask { get; } = new MaskProperties();
    }

    public class RepositoryItemDateEdit : RepositoryItem
    {
        public RepositoryItem VistaTimeProperties { get; } = new RepositoryItem();
    }

    public class RepositoryItemPopupContainerEdit : RepositoryItem
    {
        PopupContainerControl popupControl;
        public PopupContainerControl PopupControl
        {
            get => popupControl;
            set { popupControl = value; if (value != null) value.Visible = false; }
        }
    }

    public class RepositoryItemComboBox : RepositoryItem
    {
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
    }

    public class ComboBoxItemCollection : IEnumerable<object>
    {
        readonly List<object> list = new List<object>();
        public void Clear() => list.Clear();
        public void Add(object item) => list.Add(item);
        public IEnumerator<object> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public class RepositoryItemLookUpEdit : RepositoryItem
    {
        object dataSource;
        string displayMember = "", valueMember = "";

        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
        public object DataSource { get => dataSource; set { dataSource = value; OnChanged(); } }
        public string DisplayMember { get => displayMember; set { displayMember = value ?? ""; OnChanged(); } }
        public string ValueMember { get => valueMember; set { valueMember = value ?? ""; OnChanged(); } }
        public string NullText { get; set; } = "";
        public TextEditStyles TextEditStyle { get; set; }
        public int PopupWidth { get; set; }
        public bool ImmediatePopup { get; set; }
        public SearchMode SearchMode { get; set; }
    }
}
