// Stands in for DevExpress WinForms XtraEditors: editors built on WinForms controls (TextBox, ComboBox, CheckBox ...).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
	public enum BorderStyles { Default, NoBorder, Simple, Flat, UltraFlat, Style3D, Office2003 }
	public enum ButtonPredefines { Glyph = 0, Ellipsis, Combo, DropDown, Delete, Clear, Close, OK, Plus, Minus, Undo, Search, Left, Right, Up, Down, SpinUp, SpinDown, Separator }
	public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
	public enum CheckStyles { Standard, Radio, Style14, Style15, Style16, UserDefined, X2 }
	public enum BestFitMode { None, BestFit, BestFitResizePopup }
	public enum ExceptionMode { Default, DisplayError, NoAction, Ignore }
	public enum ShowDropDown { Never, DoubleClick }
	public enum PictureSizeMode { Clip, Stretch, Zoom, Squeeze, StretchHorizontal, StretchVertical }
	public enum CheckDrawMode { Default, Glyph }
	public enum EditValueChangedFiringMode { Default, Buffered }
	public enum PopupCloseMode { Normal, Cancel, ButtonClick, CloseUpKey }

	public class EditorButtonImageOptions { public Image Image { get; set; } public ImageLocation Location { get; set; } }
	public class EditorButton
	{
		public EditorButton() { }
		public EditorButton(ButtonPredefines kind) { Kind = kind; }
		/// <summary>
		/// The isLeft, appearance, tag and transparency arguments are dropped in this stub, so
		/// ButtonEdit puts every button at the right edge; in DevExpress an IsLeft button sits at
		/// the left of the text.
		/// </summary>
		public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft, ImageLocation loc, Image image, KeyShortcut shortcut, AppearanceObject app, string toolTip, object tag, SuperToolTip superTip, bool transparency)
		{ Kind = kind; Caption = caption; Width = width; Enabled = enabled; Visible = visible; ImageOptions.Image = image; ImageOptions.Location = loc; Shortcut = shortcut; ToolTip = toolTip; SuperTip = superTip; }
		public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft, EditorButtonImageOptions img, KeyShortcut shortcut, AppearanceObject a1, AppearanceObject a2, AppearanceObject a3, AppearanceObject a4, string toolTip, object tag, SuperToolTip superTip, ToolTipAnchor anchor)
		{ Kind = kind; Caption = caption; Width = width; Enabled = enabled; Visible = visible; ImageOptions = img ?? ImageOptions; Shortcut = shortcut; ToolTip = toolTip; SuperTip = superTip; }
		internal Action Changed;
		ButtonPredefines kind; bool visible = true, enabled = true; string caption = "";
		public ButtonPredefines Kind { get => kind; set { kind = value; Changed?.Invoke(); } }
		public string Caption { get => caption; set { caption = value; Changed?.Invoke(); } }
		public bool Visible { get => visible; set { visible = value; Changed?.Invoke(); } }
		public bool Enabled { get => enabled; set { enabled = value; Changed?.Invoke(); } }
		public int Width { get; set; } = -1;
		public string ToolTip { get; set; }
		public SuperToolTip SuperTip { get; set; }
		public KeyShortcut Shortcut { get; set; }
		public EditorButtonImageOptions ImageOptions { get; private set; } = new EditorButtonImageOptions();
		public Image Image { get => ImageOptions.Image; set { ImageOptions.Image = value; Changed?.Invoke(); } }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public int Index { get; internal set; }
	}
	public class EditorButtonCollection : Collection<EditorButton>
	{
		internal Action Changed;
		public void AddRange(EditorButton[] b) { foreach (var x in b) Add(x); }
		protected override void InsertItem(int i, EditorButton b) { base.InsertItem(i, b); b.Changed = () => Changed?.Invoke(); Renumber(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); Renumber(); }
		protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(); }
		void Renumber() { for (int i = 0; i < Count; i++) this[i].Index = i; Changed?.Invoke(); }
	}
	public class LookUpColumnInfo
	{
		public LookUpColumnInfo() { }
		public LookUpColumnInfo(string field, string caption) { FieldName = field; Caption = caption; }
		public LookUpColumnInfo(string field, string caption, int width, FormatType ft, string format, bool visible, HorzAlignment a, Data.ColumnSortOrder sort, DefaultBoolean allowSort) : this(field, caption)
		{ Width = width; FormatType = ft; FormatString = format; Visible = visible; }
		public string FieldName { get; set; }
		public string Caption { get; set; }
		public int Width { get; set; } = 20;
		public bool Visible { get; set; } = true;
		public FormatType FormatType { get; set; }
		public string FormatString { get; set; }
	}
	public class LookUpColumnInfoCollection : Collection<LookUpColumnInfo>
	{
		public void AddRange(LookUpColumnInfo[] c) { foreach (var x in c) Add(x); }
		public LookUpColumnInfo this[string field] => this.FirstOrDefault(c => c.FieldName == field);
	}
	public class RadioGroupItem
	{
		public RadioGroupItem() { }
		public RadioGroupItem(object value, string description) { Value = value; Description = description; }
		public RadioGroupItem(object value, string description, bool enabled) : this(value, description) { Enabled = enabled; }
		public object Value { get; set; }
		public string Description { get; set; }
		public bool Enabled { get; set; } = true;
	}
	public class ListItems<T> : Collection<T>
	{
		internal Action Changed;
		public void AddRange(T[] items) { foreach (var x in items) base.InsertItem(Count, x); Changed?.Invoke(); }
		public void AddRange(ICollection items) { foreach (T x in items) base.InsertItem(Count, x); Changed?.Invoke(); }
		protected override void InsertItem(int i, T x) { base.InsertItem(i, x); Changed?.Invoke(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); Changed?.Invoke(); }
		protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(); }
		/// <summary>
		/// BeginUpdate has an empty body here, so each Add or Remove made after it still raises
		/// Changed (and a rebuild) at once, and EndUpdate raises it one more time; DevExpress
		/// collections hold change notifications back until the matching EndUpdate.
		/// </summary>
		public void BeginUpdate() { }
		public void EndUpdate() => Changed?.Invoke();
	}
	public class RadioGroupItemCollection : ListItems<RadioGroupItem> { public int GetItemIndexByValue(object v) { for (int i = 0; i < Count; i++) if (Equals(this[i].Value, v)) return i; return -1; } }
	public class ComboBoxItemCollection : ListItems<object> { }
	public class ImageComboBoxItem
	{
		public ImageComboBoxItem() { }
		/// <summary>
		/// The imageIndex argument is dropped and nothing reads SmallImages, so an
		/// ImageComboBoxEdit here lists only the descriptions, whereas DevExpress draws the indexed
		/// image from SmallImages beside each item.
		/// </summary>
		public ImageComboBoxItem(string description, object value, int imageIndex) { Description = description; Value = value; }
		public string Description { get; set; }
		public object Value { get; set; }
		public override string ToString() => Description;
	}
	public class ImageComboBoxItemCollection : ListItems<ImageComboBoxItem> { public ImageComboBoxItem GetItem(object v) => this.FirstOrDefault(i => Equals(i.Value, v)); public void Add(string d, object v, int img) => Add(new ImageComboBoxItem(d, v, img)); }
	public class CheckedListBoxItem
	{
		public CheckedListBoxItem() { }
		public CheckedListBoxItem(object value, string description) { Value = value; Description = description; }
		public object Value { get; set; }
		public string Description { get; set; }
		public CheckState CheckState { get; set; }
		public bool Enabled { get; set; } = true;
		public override string ToString() => Description ?? Convert.ToString(Value);
	}
	public class CheckedListBoxItemCollection : ListItems<CheckedListBoxItem> { }

	public class ChangingEventArgs : CancelEventArgs { public ChangingEventArgs(object oldValue, object newValue) { OldValue = oldValue; NewValue = newValue; } public object OldValue { get; } public object NewValue { get; set; } }
	public delegate void ChangingEventHandler(object sender, ChangingEventArgs e);
	public class ButtonPressedEventArgs : EventArgs { public ButtonPressedEventArgs(EditorButton b) { Button = b; } public EditorButton Button { get; } }
	public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
	public class ExceptionEventArgs : EventArgs { public ExceptionEventArgs(string text, Exception ex) { ErrorText = text; Exception = ex; } public string ErrorText { get; set; } public Exception Exception { get; } public ExceptionMode ExceptionMode { get; set; } = ExceptionMode.DisplayError; public string WindowCaption { get; set; } = "Error"; }
	public class InvalidValueExceptionEventArgs : ExceptionEventArgs { public InvalidValueExceptionEventArgs(string text, Exception ex, object value) : base(text, ex) { Value = value; } public object Value { get; } }
	public delegate void InvalidValueExceptionEventHandler(object sender, InvalidValueExceptionEventArgs e);
	public class CustomDisplayTextEventArgs : EventArgs { public CustomDisplayTextEventArgs(object value, string text) { Value = value; DisplayText = text; } public object Value { get; } public string DisplayText { get; set; } }
	public delegate void CustomDisplayTextEventHandler(object sender, CustomDisplayTextEventArgs e);
	public class ConvertEditValueEventArgs : EventArgs { public ConvertEditValueEventArgs(object v) { Value = v; } public object Value { get; set; } public bool Handled { get; set; } }
	public delegate void ConvertEditValueEventHandler(object sender, ConvertEditValueEventArgs e);
	public class BaseContainerValidateEditorEventArgs : EventArgs { public BaseContainerValidateEditorEventArgs(object v) { Value = v; } public object Value { get; set; } public bool Valid { get; set; } = true; public string ErrorText { get; set; } }
	public delegate void BaseContainerValidateEditorEventHandler(object sender, BaseContainerValidateEditorEventArgs e);
	public class CloseUpEventArgs : EventArgs { public CloseUpEventArgs(object v, bool accept, PopupCloseMode m) { Value = v; AcceptValue = accept; CloseMode = m; } public object Value { get; set; } public bool AcceptValue { get; set; } public PopupCloseMode CloseMode { get; } }
	public delegate void CloseUpEventHandler(object sender, CloseUpEventArgs e);
	public class ClosedEventArgs : EventArgs { public ClosedEventArgs(PopupCloseMode m) { CloseMode = m; } public PopupCloseMode CloseMode { get; } }
	public delegate void ClosedEventHandler(object sender, ClosedEventArgs e);
	public class QueryDisplayTextEventArgs : EventArgs { public QueryDisplayTextEventArgs(object v, string t) { EditValue = v; DisplayText = t; } public object EditValue { get; } public string DisplayText { get; set; } }
	public delegate void QueryDisplayTextEventHandler(object sender, QueryDisplayTextEventArgs e);
	public class QueryResultValueEventArgs : EventArgs { public object Value { get; set; } }
	public delegate void QueryResultValueEventHandler(object sender, QueryResultValueEventArgs e);
	public class SpinEventArgs : EventArgs { public SpinEventArgs(bool up) { IsSpinUp = up; } public bool IsSpinUp { get; } public bool Handled { get; set; } }
	public delegate void SpinEventHandler(object sender, SpinEventArgs e);
}

namespace DevExpress.XtraEditors.Mask
{
	public enum MaskType { None, Simple, Regular, RegEx, Numeric, DateTime, DateTimeAdvancingCaret, DateOnly, TimeSpan, Custom }
	public class MaskProperties
	{
		public MaskType MaskType { get; set; }
		public string EditMask { get; set; } = "";
		public bool ShowPlaceHolders { get; set; } = true;
	}
	public enum AutoCompleteType { Default, None }
	public class MaskSettings { readonly Dictionary<string, object> d = new Dictionary<string, object>(); public void Set(string key, object value) => d[key] = value; public object Get(string key) => d.TryGetValue(key, out var v) ? v : null; }
}

namespace DevExpress.XtraEditors.Repository
{
	public class RepositoryItemCollection : Collection<RepositoryItem> { public void AddRange(RepositoryItem[] items) { foreach (var i in items) Add(i); } }
	/// <summary>Editor settings; an editor owns one, a grid column may share one.</summary>
	public class RepositoryItem : Component, ISupportInitialize
	{
		internal BaseEdit Owner;
		internal void Changed() => Owner?.OnPropertiesChanged();
		bool ro; BorderStyles bs; string nullText = "";
		public string Name { get; set; }
		public bool ReadOnly { get => ro; set { ro = value; Changed(); } }
		public bool AutoHeight { get; set; } = true;
		public bool AllowFocused { get; set; } = true;
		public bool AllowMouseWheel { get; set; } = true;
		public bool AllowNullInput { get; set; }
		public bool Enabled { get; set; } = true;
		public string NullText { get => nullText; set { nullText = value; Changed(); } }
		public string NullValuePrompt { get; set; }
		public BorderStyles BorderStyle { get => bs; set { bs = value; Changed(); } }
		public ExceptionMode ExceptionMode { get; set; }
		/// <summary>
		/// Nothing in this stub reads EditValueChangedFiringMode, so with Buffered a TextEdit still
		/// raises EditValueChanged on every keystroke through TextChanged; DevExpress with Buffered
		/// delays the event until typing pauses or the editor loses focus.
		/// </summary>
		public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
		public AppearanceObject AppearanceReadOnly { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
		public FormatInfo DisplayFormat { get; } = new FormatInfo();
		public FormatInfo EditFormat { get; } = new FormatInfo();
		public virtual string EditorTypeName => GetType().Name.Replace("RepositoryItem", "");
		public event EventHandler EditValueChanged;
		public event ChangingEventHandler EditValueChanging;
		public event CancelEventHandler Validating;
		public event KeyEventHandler KeyDown;
		public event EventHandler Click;
		public event CustomDisplayTextEventHandler CustomDisplayText;
		public event ConvertEditValueEventHandler ParseEditValue;
		public event ConvertEditValueEventHandler FormatEditValue;
		internal void RaiseEditValueChanged(object s, EventArgs e) => EditValueChanged?.Invoke(s, e);
		internal void RaiseEditValueChanging(object s, ChangingEventArgs e) => EditValueChanging?.Invoke(s, e);
		internal void RaiseValidating(object s, CancelEventArgs e) => Validating?.Invoke(s, e);
		internal void RaiseKeyDown(object s, KeyEventArgs e) => KeyDown?.Invoke(s, e);
		internal void RaiseClick(object s, EventArgs e) => Click?.Invoke(s, e);
		internal void RaiseCustomDisplayText(object s, CustomDisplayTextEventArgs e) => CustomDisplayText?.Invoke(s, e);
		internal bool RaiseParse(object s, ConvertEditValueEventArgs e) { ParseEditValue?.Invoke(s, e); return e.Handled; }
		internal bool RaiseFormat(object s, ConvertEditValueEventArgs e) { FormatEditValue?.Invoke(s, e); return e.Handled; }
		public virtual void BeginInit() { }
		public virtual void EndInit() { Changed(); }
		/// <summary>The text shown for a value (grid cells, display).</summary>
		public virtual string GetDisplayText(object value)
		{
			var ce = new ConvertEditValueEventArgs(value);
			if (RaiseFormat(this, ce)) value = ce.Value;
			string t = value == null || value is DBNull ? NullText : DisplayFormat.GetDisplayText(value);
			var a = new CustomDisplayTextEventArgs(value, t); RaiseCustomDisplayText(this, a); return a.DisplayText;
		}
		public string GetDisplayText(FormatInfo f, object value) => f?.FormatType != FormatType.None ? f.GetDisplayText(value) : GetDisplayText(value);
		public virtual RepositoryItem Clone() => (RepositoryItem)MemberwiseClone();
		public BaseEdit CreateEditor() { var t = Type.GetType("DevExpress.XtraEditors." + EditorTypeName); var e = (BaseEdit)Activator.CreateInstance(t); return e; }
	}
	public class RepositoryItemTextEdit : RepositoryItem
	{
		public RepositoryItemTextEdit Properties => this;
		int maxLength; char pwd; bool sysPwd; CharacterCasing casing;
		public int MaxLength { get => maxLength; set { maxLength = value; Changed(); } }
		public char PasswordChar { get => pwd; set { pwd = value; Changed(); } }
		public bool UseSystemPasswordChar { get => sysPwd; set { sysPwd = value; Changed(); } }
		public MaskProperties Mask { get; } = new MaskProperties();
		public MaskSettings MaskSettings { get; } = new MaskSettings();
		public bool ValidateOnEnterKey { get; set; }
		/// <summary>
		/// The mask is only consulted here, when finished text is turned into a value, and typing
		/// into TextBoxMaskBox is not restricted at all; a DevExpress masked editor blocks
		/// characters that don't fit the mask while the user types. With a Numeric mask, text that
		/// doesn't parse gives null rather than being refused.
		/// </summary>
		public virtual object ParseText(string s)
		{
			if (s == null || s.Length == 0) return s == null ? null : (object)"";
			switch (Mask.MaskType)
			{
				case MaskType.Numeric: return decimal.TryParse(s, out var d) ? (object)d : null;
				case MaskType.DateTime: case MaskType.DateTimeAdvancingCaret: case MaskType.DateOnly: return DateTime.TryParse(s, out var t) ? (object)t : null;
				default: return s;
			}
		}
	}
	public class RepositoryItemMemoEdit : RepositoryItemTextEdit { public ScrollBars ScrollBars { get; set; } = ScrollBars.Vertical; public bool AcceptsTab { get; set; } }
	public class RepositoryItemButtonEdit : RepositoryItemTextEdit
	{
		public RepositoryItemButtonEdit() { Buttons.Changed = Changed; if (DefaultButton != null) Buttons.Add(new EditorButton(DefaultButton.Value)); }
		protected virtual ButtonPredefines? DefaultButton => ButtonPredefines.Ellipsis;
		TextEditStyles tes;
		public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
		public TextEditStyles TextEditStyle { get => tes; set { tes = value; Changed(); } }
		public BorderStyles ButtonsStyle { get; set; }
		public bool ShowDropDown { get; set; }
		public event ButtonPressedEventHandler ButtonClick;
		internal void RaiseButtonClick(object s, ButtonPressedEventArgs e) => ButtonClick?.Invoke(s, e);
	}
	public class RepositoryItemPopupBase : RepositoryItemButtonEdit
	{
		protected override ButtonPredefines? DefaultButton => ButtonPredefines.Combo;
		public KeyShortcut CloseUpKey { get; set; } = new KeyShortcut(Keys.F4);
		public int PopupWidth { get; set; }
		public bool SuppressMouseEventOnOuterMouseClick { get; set; }
		public event CancelEventHandler QueryPopUp;
		public event CancelEventHandler QueryCloseUp;
		public event EventHandler Popup;
		public event CloseUpEventHandler CloseUp;
		public event ClosedEventHandler Closed;
		internal bool RaiseQueryPopUp(object s) { var e = new CancelEventArgs(); QueryPopUp?.Invoke(s, e); return !e.Cancel; }
		internal bool RaiseQueryCloseUp(object s) { var e = new CancelEventArgs(); QueryCloseUp?.Invoke(s, e); return !e.Cancel; }
		internal void RaisePopup(object s) => Popup?.Invoke(s, EventArgs.Empty);
		internal void RaiseCloseUp(object s, CloseUpEventArgs e) => CloseUp?.Invoke(s, e);
		internal void RaiseClosed(object s, ClosedEventArgs e) => Closed?.Invoke(s, e);
	}
	public enum PopupBorderStyles { Default, Simple, Flat, Style3D, NoBorder }
	public class RepositoryItemLookUpEditBase : RepositoryItemPopupBase
	{
		object ds; string dm = "", vm = "";
		public object DataSource { get => ds; set { ds = value; Changed(); } }
		public string DisplayMember { get => dm; set { dm = value ?? ""; Changed(); } }
		public string ValueMember { get => vm; set { vm = value ?? ""; Changed(); } }
		public int DropDownRows { get; set; } = 7;
		public bool ShowFooter { get; set; } = true;
		public bool ShowHeader { get; set; } = true;
		public bool ShowLines { get; set; } = true;
		public int BestFitRowCount { get; set; }
		public BestFitMode BestFitMode { get; set; }
		internal IList Rows => Data.DataHelper.List(ds);
		internal static object Field(object row, string f)
		{
			if (row == null) return null;
			if (string.IsNullOrEmpty(f)) return row;
			var p = TypeDescriptor.GetProperties(row)[f];
			return p != null ? p.GetValue(row) : null;
		}
		public object GetDataSourceRowByKeyValue(object key) { var r = Rows; if (r == null) return null; foreach (var x in r) if (Equals(Field(x, ValueMember), key) || (key != null && Convert.ToString(Field(x, ValueMember)) == Convert.ToString(key))) return x; return null; }
		public override string GetDisplayText(object value)
		{
			var row = value == null || value is DBNull ? null : GetDataSourceRowByKeyValue(value);
			string t = row != null ? Convert.ToString(Field(row, DisplayMember)) : (value == null || value is DBNull ? NullText : Convert.ToString(value));
			var a = new CustomDisplayTextEventArgs(value, t); RaiseCustomDisplayText(this, a); return a.DisplayText;
		}
	}
	public enum SearchMode { Default }
	public class RepositoryItemLookUpEdit : RepositoryItemLookUpEditBase
	{
		/// <summary>
		/// Columns is stored but never shown, and BestFit below has an empty body: this LookUpEdit
		/// is a single-column ComboBox listing DisplayMember only, unlike DevExpress, whose
		/// LookUpEdit drops down a multi-column list built from Columns with optional header and
		/// footer.
		/// </summary>
		public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
		public void BestFit() { }
	}
	public class RepositoryItemTreeListLookUpEdit : RepositoryItemLookUpEditBase { public XtraTreeList.TreeList TreeList { get; } = new XtraTreeList.TreeList(); }
	public class RepositoryItemComboBox : RepositoryItemPopupBase
	{
		public RepositoryItemComboBox() { Items.Changed = Changed; }
		public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
		public int DropDownRows { get; set; } = 7;
		public bool Sorted { get; set; }
	}
	public class RepositoryItemImageComboBox : RepositoryItemPopupBase
	{
		public RepositoryItemImageComboBox() { Items.Changed = Changed; }
		public ImageComboBoxItemCollection Items { get; } = new ImageComboBoxItemCollection();
		public object SmallImages { get; set; }
		public int DropDownRows { get; set; } = 7;
		public bool CycleOnDblClick { get; set; } = true;
		public bool HotTrackItems { get; set; }
		public DefaultBoolean ShowToolTipForTrimmedText { get; set; }
		public override string GetDisplayText(object value) => Items.GetItem(value)?.Description ?? base.GetDisplayText(value);
	}
	public class RepositoryItemFontEdit : RepositoryItemComboBox { }
	public class RepositoryItemColorEdit : RepositoryItemPopupBase { }
	public class RepositoryItemDateEdit : RepositoryItemPopupBase
	{
		public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();
		public RepositoryItemTimeEdit VistaTimeProperties => CalendarTimeProperties;
		public DateTime MinValue { get; set; } = DateTime.MinValue;
		public DateTime MaxValue { get; set; } = DateTime.MinValue;
		public override object ParseText(string s) => string.IsNullOrWhiteSpace(s) ? null : DateTime.TryParse(s, out var t) ? (object)t : null;
	}
	public enum CalendarView { Default, Classic, TouchUI }
	public class RepositoryItemBaseSpinEdit : RepositoryItemButtonEdit
	{
		protected override ButtonPredefines? DefaultButton => ButtonPredefines.SpinUp;
		public event SpinEventHandler Spin;
		internal bool RaiseSpin(object s, bool up) { var e = new SpinEventArgs(up); Spin?.Invoke(s, e); return e.Handled; }
	}
	public class RepositoryItemSpinEdit : RepositoryItemBaseSpinEdit
	{
		decimal min, max;
		public decimal MinValue { get => min; set { min = value; Changed(); } }
		public decimal MaxValue { get => max; set { max = value; Changed(); } }
		public decimal Increment { get; set; } = 1;
		public override object ParseText(string s) => decimal.TryParse(s, out var d) ? (object)d : (object)0m;
	}
	public class RepositoryItemTimeEdit : RepositoryItemBaseSpinEdit
	{
		public RepositoryItemTimeEdit() { Mask.EditMask = "HH:mm"; DisplayFormat.FormatString = "HH:mm"; DisplayFormat.FormatType = FormatType.DateTime; }
		public override object ParseText(string s) => string.IsNullOrWhiteSpace(s) ? null : DateTime.TryParse(s, out var t) ? (object)t : null;
	}
	public enum TimeEditStyle { SpinButtons, TouchUI }
	public class RepositoryItemCheckEdit : RepositoryItem
	{
		string caption = "";
		public string Caption { get => caption; set { caption = value; Changed(); } }
		public CheckStyles CheckStyle { get; set; }
		public object ValueChecked { get; set; } = true;
		public object ValueUnchecked { get; set; } = false;
		public object ValueGrayed { get; set; }
		public bool AllowGrayed { get; set; }
		public HorzAlignment GlyphAlignment { get; set; }
		public Image PictureChecked { get; set; }
		public Image PictureUnchecked { get; set; }
		public Image PictureGrayed { get; set; }
		public ImageOptionsCollection ImageOptions { get; } = new ImageOptionsCollection();
		public override string GetDisplayText(object value) => Equals(value, ValueChecked) ? "Ja" : "Nee";
	}
	public enum CheckBoxStyle { Default, Custom, Radio, CheckBox }
	public class ImageOptionsCollection { public Image ImageChecked { get; set; } public Image ImageUnchecked { get; set; } }
	public class RepositoryItemRadioGroup : RepositoryItem
	{
		public RepositoryItemRadioGroup() { Items.Changed = Changed; }
		public RadioGroupItemCollection Items { get; } = new RadioGroupItemCollection();
		public int Columns { get; set; }
		public override string GetDisplayText(object value) => Items.FirstOrDefault(i => Equals(i.Value, value))?.Description ?? base.GetDisplayText(value);
	}
	public enum ItemHorzAlignment { Default, Near, Center, Far, Stretch }
	public enum ItemVertAlignment { Default, Top, Center, Bottom, Stretch }
	public class RepositoryItemPictureEdit : RepositoryItem
	{
		public PictureSizeMode SizeMode { get; set; }
		public bool ShowMenu { get; set; } = true;
		public bool ShowZoomSubMenu { get; set; }
		public float ZoomAccelerationFactor { get; set; } = 1;
		public override string GetDisplayText(object value) => "";
	}
	public enum PictureStoreMode { Default, Image, ByteArray }
	public enum InterpolationMode { Default, Low, High, NearestNeighbor, HighQualityBicubic }
	public class RepositoryItemBlobBaseEdit : RepositoryItemPopupBase { }
	public class RepositoryItemImageEdit : RepositoryItemBlobBaseEdit { public PictureSizeMode SizeMode { get; set; } public override string GetDisplayText(object value) => ""; }
	public class RepositoryItemMemoExEdit : RepositoryItemBlobBaseEdit { public ScrollBars ScrollBars { get; set; } = ScrollBars.Vertical; }
	public class RepositoryItemPopupContainerEdit : RepositoryItemPopupBase
	{
		public event QueryDisplayTextEventHandler QueryDisplayText;
		public event QueryResultValueEventHandler QueryResultValue;
		internal object ResultValue(object s, object v) { var e = new QueryResultValueEventArgs { Value = v }; QueryResultValue?.Invoke(s, e); return e.Value; }
		public override string GetDisplayText(object value) { var q = new QueryDisplayTextEventArgs(value, base.GetDisplayText(value)); QueryDisplayText?.Invoke(this, q); return q.DisplayText; }
		public PopupContainerControl PopupControl { get; set; } }
	public class RepositoryItemCheckedComboBoxEdit : RepositoryItemPopupContainerEdit
	{
		public RepositoryItemCheckedComboBoxEdit() { Items.Changed = Changed; }
		public CheckedListBoxItemCollection Items { get; } = new CheckedListBoxItemCollection();
		public char SeparatorChar { get; set; } = ',';
		public object DataSource { get; set; }
		public string DisplayMember { get; set; }
		public string ValueMember { get; set; }
		public int DropDownRows { get; set; } = 7;
	}
	public class RepositoryItemProgressBar : RepositoryItem { public int Minimum { get; set; } public int Maximum { get; set; } = 100; public int Step { get; set; } = 10; }
	public enum ProgressViewStyle { Broken, Solid }
	public enum ProgressKind { Horizontal, Vertical }
	public class RepositoryItemMarqueeProgressBar : RepositoryItemProgressBar { public int MarqueeAnimationSpeed { get; set; } = 100; public bool Stopped { get; set; } }
}

namespace DevExpress.XtraEditors.ViewInfo
{
	public interface IHeightAdaptable { int CalcHeight(DevExpress.Utils.Drawing.GraphicsCache cache, int width); }
	/// <summary>Holds the value and display text that an editor paints.</summary>
	public class BaseEditViewInfo
	{
		public BaseEditViewInfo(RepositoryItem item) { Item = item; }
		public RepositoryItem Item { get; }
		public virtual object EditValue { get; set; }
		public virtual string DisplayText => Item?.GetDisplayText(EditValue) ?? Convert.ToString(EditValue);
		public Rectangle Bounds { get; set; }
		public AppearanceObject PaintAppearance { get; } = new AppearanceObject();
		protected int CalcMinHeight(Graphics g) => (int)Math.Ceiling(PaintAppearance.Font.GetHeight(g)) + 4;
	}
	public class EditorButtonObjectInfoArgs { public DevExpress.Utils.Drawing.ObjectState State { get; set; } }
	public class ButtonEditViewInfo : BaseEditViewInfo
	{
		public ButtonEditViewInfo(RepositoryItem item) : base(item) { foreach (var b in (item as RepositoryItemButtonEdit)?.Buttons ?? new EditorButtonCollection()) RightButtons.Add(new EditorButtonObjectInfoArgs()); }
		public List<EditorButtonObjectInfoArgs> RightButtons { get; } = new List<EditorButtonObjectInfoArgs>();
		public void Clear() => RightButtons.Clear();
	}
}
namespace DevExpress.XtraEditors.Drawing
{
	public class ControlGraphicsInfoArgs
	{
		public ControlGraphicsInfoArgs(ViewInfo.BaseEditViewInfo vi, DevExpress.Utils.Drawing.GraphicsCache cache, Rectangle bounds) { ViewInfo = vi; Cache = cache; Bounds = bounds; }
		public ViewInfo.BaseEditViewInfo ViewInfo { get; }
		public DevExpress.Utils.Drawing.GraphicsCache Cache { get; }
		public Graphics Graphics => Cache.Graphics;
		public Rectangle Bounds { get; }
	}
	public class BaseEditPainter
	{
		public virtual void Draw(ControlGraphicsInfoArgs info)
		{
			using (var b = new SolidBrush(SystemColors.ControlText)) info.Graphics.DrawString(info.ViewInfo.DisplayText ?? "", Control.DefaultFont, b, info.Bounds);
		}
	}
}
namespace DevExpress.XtraEditors.DXErrorProvider
{
	public enum ErrorType { None, Default, Information, Warning, Critical }
	public class DXErrorProvider : ErrorProvider
	{
		public DXErrorProvider() { }
		public DXErrorProvider(IContainer c) : base(c) { }
	}
}

namespace DevExpress.XtraEditors
{
	public enum ImageLocation { Default, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight }
	public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }
	public enum LineLocation { Default, Top, Bottom, Left, Right, Center }
	public enum LineOrientation { Default, Horizontal, Vertical }
	public enum BaseButtonPaintStyle { Default, Light }

	public static class WindowsFormsSettings
	{
		public static Font DefaultFont { get => AppearanceObject.DefaultFont; set => AppearanceObject.DefaultFont = value; }
		public static Font DefaultMenuFont { get => AppearanceObject.DefaultMenuFont; set => AppearanceObject.DefaultMenuFont = value; }
	}

	public interface IEditValue { object EditValue { get; set; } }
	/// <summary>The text box inside a text editor.</summary>
	public class TextBoxMaskBox : TextBox { protected override bool IsInputKey(Keys k) => (k & Keys.KeyCode) == Keys.Enter && Parent is BaseEdit b && b.EnterMoveNextControl || base.IsInputKey(k); }

	public class ImageOptions { public Image Image { get; set; } public ImageLocation Location { get; set; } }
	public enum ImageAlignToText { None, LeftTop, LeftCenter, LeftBottom, RightTop, RightCenter, RightBottom, TopLeft, TopCenter, TopRight, BottomLeft, BottomCenter, BottomRight }

	/// <summary>Common base of the stand-in controls: tooltips, look and feel, border.</summary>
	public class BaseControl : Control, ISupportInitialize
	{
		public BaseControl() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }
		SuperToolTip superTip; string toolTip;
		public SuperToolTip SuperTip { get => superTip; set { superTip = value; Tip(value?.ToString()); } }
		public string ToolTip { get => toolTip; set { toolTip = value; Tip(value); } }
		public ToolTipAnchor ToolTipAnchor { get; set; }
		public ToolTipController ToolTipController { get; set; }
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public IStyleController StyleController { get; set; }
		public bool IsDesignMode => DesignMode;
		public DevExpress.Utils.Menu.IDXMenuManager MenuManager { get; set; }
		public virtual void BeginInit() { }
		public virtual void EndInit() { }
		ToolTip tt;
		void Tip(string s) { if (tt == null) tt = new ToolTip(); tt.SetToolTip(this, s); foreach (Control c in Controls) tt.SetToolTip(c, s); }
		public new bool DesignMode => base.DesignMode;
	}
	public class BaseStyleControl : BaseControl
	{
		public BaseStyleControl() { Appearance.Changed += (s, e) => ApplyAppearance(); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public virtual BorderStyles BorderStyle { get; set; }
		protected virtual void ApplyAppearance()
		{
			if (Appearance.Options.UseFont || Appearance.FontSizeDelta != 0) Font = Appearance.FontSizeDelta != 0 ? new Font(Appearance.Font.FontFamily, Appearance.Font.Size + Appearance.FontSizeDelta, Appearance.Font.Style) : Appearance.Font;
			if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor;
			if (!Appearance.BackColor.IsEmpty) BackColor = Appearance.BackColor;
			Invalidate();
		}
	}
	public interface IStyleController { AppearanceObject Appearance { get; } }
	public class StyleController : Component, ISupportInitialize, IStyleController
	{
		public StyleController() { }
		public StyleController(IContainer c) { c?.Add(this); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
		public AppearanceObject AppearanceReadOnly { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDropDown { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDropDownHeader { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public BorderStyles BorderStyle { get; set; }
		public virtual void BeginInit() { }
		public virtual void EndInit() { }
	}

	/// <summary>An editor: a value (EditValue) shown and edited by an inner WinForms control.</summary>
	public class BaseEdit : BaseControl, IEditValue
	{
		object editValue; bool syncing;
		protected Control Box;
		RepositoryItem props;
		public BaseEdit()
		{
			props = CreateRepositoryItem(); props.Owner = this;
			Box = CreateBox();
			if (Box != null) { Box.Dock = DockStyle.Fill; Controls.Add(Box); Hook(Box); }
			if (Box is ProgressBar) SetStyle(ControlStyles.Selectable, false);
			Size = new Size(100, 20);
			DataBindings.CollectionChanged += (s, e) => { if (e.Action == CollectionChangeAction.Add && e.Element is Binding b && b.PropertyName == "EditValue") Track(b); };
		}
		/// <summary>An EditValue binding: DBNull goes as null into a reference-type member; re-read when the bound item reports its member changed by others.</summary>
		void Track(Binding b)
		{
			b.Parse += (s, e) => { if (e.Value is DBNull && !e.DesiredType.IsValueType) e.Value = null; };
			if (!(b.DataSource is BindingSource bs)) return;
			INotifyPropertyChanged item = null;
			PropertyChangedEventHandler changed = (s, e) => { if (!raising && (string.IsNullOrEmpty(e.PropertyName) || e.PropertyName == b.BindingMemberInfo.BindingField)) b.ReadValue(); };
			EventHandler hook = (s, e) => { if (item != null) item.PropertyChanged -= changed; item = bs.Current as INotifyPropertyChanged; if (item != null) item.PropertyChanged += changed; };
			bs.CurrentChanged += hook; hook(null, null);
		}
		bool raising;
		protected virtual RepositoryItem CreateRepositoryItem() => new RepositoryItem();
		protected virtual Control CreateBox() => null;
		public RepositoryItem Properties => props;
		/// <summary>Takes a shared repository item as its settings (editor inside a grid cell).</summary>
		internal void Adopt(RepositoryItem ri) { props = ri; ri.Owner = this; OnPropertiesChanged(); }
		public virtual string EditorTypeName => GetType().Name;
		internal void Hook(Control c)
		{
			c.KeyDown += (s, e) => { OnKeyDown(e); if (!e.Handled) BoxKeyDown(e); };
			c.KeyUp += (s, e) => OnKeyUp(e);
			c.KeyPress += (s, e) => OnKeyPress(e);
			c.Click += (s, e) => { OnClick(e); props.RaiseClick(this, e); };
			c.DoubleClick += (s, e) => OnDoubleClick(e);
			c.MouseDown += (s, e) => OnMouseDown(e);
			c.MouseUp += (s, e) => OnMouseUp(e);
			c.MouseClick += (s, e) => OnMouseClick(e);
			c.MouseMove += (s, e) => OnMouseMove(e);
			c.MouseWheel += (s, e) => OnMouseWheel(e);
			c.GotFocus += (s, e) => { OnGotFocus(e); if (!ReferenceEquals(s, this)) UpdateBox(); };
			c.LostFocus += (s, e) => { OnLostFocus(e); UpdateBox(); };
			c.PreviewKeyDown += (s, e) => OnPreviewKeyDown(e);
		}
		void BoxKeyDown(KeyEventArgs e)
		{
			props.RaiseKeyDown(this, e);
			if (!e.Handled && e.KeyCode == Keys.Enter && !e.Shift && EnterMoveNextControl && !(Box is TextBox tb && tb.Multiline))
			{ e.Handled = e.SuppressKeyPress = true; var f = FindForm(); f?.SelectNextControl(Box ?? this, true, true, true, true); }
		}
		public virtual bool EnterMoveNextControl { get; set; }
		public bool IsModified { get; set; }
		public object OldEditValue { get; private set; }
		/// <summary>
		/// The error goes to a plain WinForms ErrorProvider, which blinks an icon beside the
		/// control; DevExpress draws the error icon inside the editor's own bounds and shows
		/// ErrorText as its tooltip.
		/// </summary>
		public string ErrorText { get => err; set { err = value; ep = ep ?? new ErrorProvider(); ep.SetError(this, value ?? ""); } }
		string err; ErrorProvider ep;
		public bool ReadOnly { get => props.ReadOnly; set => props.ReadOnly = value; }
		public virtual object EditValue { get => editValue; set => SetEditValue(value, false); }
		public event EventHandler EditValueChanged;
		public event ChangingEventHandler EditValueChanging;
		public event EventHandler Modified;
		public event InvalidValueExceptionEventHandler InvalidValue;
		public event CustomDisplayTextEventHandler CustomDisplayText;
		public event ConvertEditValueEventHandler ParseEditValue;
		/// <summary>Sets the value; fromUser means it came from typing in the inner control.</summary>
		protected void SetEditValue(object value, bool fromUser)
		{
			if (fromUser) { var pe = new ConvertEditValueEventArgs(value); ParseEditValue?.Invoke(this, pe); if (!props.RaiseParse(this, pe) && pe.Handled || pe.Handled) value = pe.Value; }
			if (Equals(editValue, value)) { if (!fromUser) UpdateBox(); return; }
			var a = new ChangingEventArgs(editValue, value);
			OnEditValueChanging(a);
			if (a.Cancel) { UpdateBox(); return; }
			OldEditValue = editValue; editValue = a.NewValue;
			if (fromUser) { IsModified = true; Modified?.Invoke(this, EventArgs.Empty); }
			if (!fromUser || !Equals(a.NewValue, value)) UpdateBox();
			OnEditValueChanged();
		}
		protected virtual void OnEditValueChanging(ChangingEventArgs e) { EditValueChanging?.Invoke(this, e); props.RaiseEditValueChanging(this, e); }
		protected virtual void OnEditValueChanged() { raising = true; try { EditValueChanged?.Invoke(this, EventArgs.Empty); } finally { raising = false; } props.RaiseEditValueChanged(this, EventArgs.Empty); }
		/// <summary>The text shown for the current value.</summary>
		protected virtual string FormatValue(object v, bool focused)
		{
			var fe = new ConvertEditValueEventArgs(v); if (props.RaiseFormat(this, fe)) v = fe.Value;
			if (v == null || v is DBNull) return focused ? "" : props.NullText;
			var f = focused && props.EditFormat.FormatType != FormatType.None ? props.EditFormat : props.DisplayFormat;
			string t = f.GetDisplayText(v);
			if (!focused) { var a = new CustomDisplayTextEventArgs(v, t); CustomDisplayText?.Invoke(this, a); props.RaiseCustomDisplayText(this, a); t = a.DisplayText; }
			return t;
		}
		public virtual string DisplayText => FormatValue(editValue, false);
		protected void UpdateDisplayText() => UpdateBox();
		protected virtual void WriteBox(string text) { if (Box != null && Box.Text != text) Box.Text = text; }
		protected void UpdateBox()
		{
			if (Box == null) { Invalidate(); return; }
			syncing = true;
			try { WriteBox(FormatValue(editValue, Box.Focused)); } finally { syncing = false; }
		}
		/// <summary>Called by the inner control when the user changed its content.</summary>
		protected void BoxChanged(object value) { if (!syncing) SetEditValue(value, true); }
		protected bool Syncing => syncing;
		internal virtual void OnPropertiesChanged()
		{
			if (Box is TextBox tb) tb.ReadOnly = props.ReadOnly;
			var a = props.ReadOnly && props.AppearanceReadOnly.Options.UseFont ? props.AppearanceReadOnly : props.Appearance;
			if (Box != null)
			{
				if (a.Options.UseFont) Box.Font = a.Font;
				if (!props.Appearance.BackColor.IsEmpty && props.Appearance.Options.UseBackColor) Box.BackColor = props.Appearance.BackColor;
				if (!props.Appearance.ForeColor.IsEmpty) Box.ForeColor = props.Appearance.ForeColor;
				if (Box is TextBox t2) t2.BorderStyle = props.BorderStyle == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle;
			}
			UpdateBox();
		}
		public override string Text { get => Box != null ? Box.Text : DisplayText; set => EditValue = value; }
		public new bool Focus() { if (Box != null && Box.CanFocus) return Box.Focus(); return base.Focus(); }
		public new bool Focused => base.Focused || (Box != null && Box.Focused);
		protected override void OnGotFocus(EventArgs e) { if (Box != null && !Box.Focused && Box.CanFocus) Box.Focus(); else base.OnGotFocus(e); }
		protected override void OnTabStopChanged(EventArgs e) { base.OnTabStopChanged(e); if (Box != null) Box.TabStop = TabStop; }
		protected override void OnEnabledChanged(EventArgs e) { base.OnEnabledChanged(e); if (Box != null) Box.Enabled = Enabled; }
		protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); if (Box != null) Box.Font = Font; }
		protected override void OnBackColorChanged(EventArgs e) { base.OnBackColorChanged(e); if (Box != null && !BackColor.IsEmpty && BackColor != Color.Transparent) Box.BackColor = BackColor; }
		protected override void OnValidating(CancelEventArgs e) { OnValidatingCore(e); }
		protected virtual void OnValidatingCore(CancelEventArgs e) { base.OnValidating(e); props.RaiseValidating(this, e); if (e.Cancel) { var a = new InvalidValueExceptionEventArgs("Invalid value", null, EditValue); InvalidValue?.Invoke(this, a); if (a.ExceptionMode == ExceptionMode.NoAction || a.ExceptionMode == ExceptionMode.Ignore) e.Cancel = false; } }
		public bool DoValidate() { var e = new CancelEventArgs(); OnValidating(e); if (!e.Cancel) OnValidated(EventArgs.Empty); return !e.Cancel; }
		public bool DoValidate(PopupCloseMode m) => DoValidate();
		public void SelectAll() { if (Box is TextBoxBase t) t.SelectAll(); else if (Box is ComboBox c) c.SelectAll(); }
		public void RefreshEditValue() => UpdateBox();
	}

	public class TextEdit : BaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTextEdit();
		protected override Control CreateBox()
		{
			var t = new TextBoxMaskBox { BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle };
			t.TextChanged += (s, e) => BoxChanged(Properties.ParseText(t.Text));
			return t;
		}
		public new RepositoryItemTextEdit Properties => (RepositoryItemTextEdit)base.Properties;
		protected TextBox TextBox => Box as TextBox;
		public TextBoxMaskBox MaskBox => Box as TextBoxMaskBox;
		internal override void OnPropertiesChanged()
		{
			if (TextBox != null) { TextBox.MaxLength = Properties.MaxLength > 0 ? Properties.MaxLength : 32767; TextBox.PasswordChar = Properties.PasswordChar; TextBox.UseSystemPasswordChar = Properties.UseSystemPasswordChar; }
			base.OnPropertiesChanged();
		}
		public int SelectionStart { get => TextBox?.SelectionStart ?? 0; set { if (TextBox != null) TextBox.SelectionStart = value; } }
		public int SelectionLength { get => TextBox?.SelectionLength ?? 0; set { if (TextBox != null) TextBox.SelectionLength = value; } }
		public string SelectedText { get => TextBox?.SelectedText ?? ""; set { if (TextBox != null) TextBox.SelectedText = value; } }
		public void Select(int start, int length) => TextBox?.Select(start, length);
		public void Copy() => TextBox?.Copy();
		public void Cut() => TextBox?.Cut();
	}
	public class MemoEdit : TextEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemMemoEdit();
		protected override Control CreateBox() { var t = (TextBox)base.CreateBox(); t.Multiline = true; t.AcceptsReturn = true; t.ScrollBars = ScrollBars.Vertical; return t; }
		public new RepositoryItemMemoEdit Properties => (RepositoryItemMemoEdit)base.Properties;
		internal override void OnPropertiesChanged() { if (TextBox != null) { TextBox.ScrollBars = Properties.ScrollBars; TextBox.AcceptsTab = Properties.AcceptsTab; } base.OnPropertiesChanged(); }
		public string[] Lines { get => TextBox.Lines; set => EditValue = string.Join(Environment.NewLine, value); }
	}

	/// <summary>A text editor with buttons at its right (EditorButton list).</summary>
	public class ButtonEdit : TextEdit
	{
		readonly FlowLayoutPanel bar = new FlowLayoutPanel { Dock = DockStyle.Right, AutoSize = true, WrapContents = false, Margin = Padding.Empty, Padding = Padding.Empty };
		public ButtonEdit() { Controls.Add(bar); bar.SendToBack(); Box?.BringToFront(); BuildButtons(); }
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemButtonEdit();
		public new RepositoryItemButtonEdit Properties => (RepositoryItemButtonEdit)base.Properties;
		public event ButtonPressedEventHandler ButtonClick;
		protected virtual bool ShowsOwnButton(EditorButton b) => false;
		protected virtual void OnClickButton(EditorButton b)
		{
			var e = new ButtonPressedEventArgs(b);
			ButtonClick?.Invoke(this, e); Properties.RaiseButtonClick(this, e);
		}
		public void PerformClick(EditorButton b) => OnClickButton(b);
		static string Glyph(ButtonPredefines k) => k == ButtonPredefines.Combo || k == ButtonPredefines.DropDown || k == ButtonPredefines.Down ? "v" : k == ButtonPredefines.Delete || k == ButtonPredefines.Clear || k == ButtonPredefines.Close ? "x" : k == ButtonPredefines.Plus || k == ButtonPredefines.SpinUp ? "+" : k == ButtonPredefines.Minus || k == ButtonPredefines.SpinDown ? "-" : k == ButtonPredefines.OK ? "ok" : k == ButtonPredefines.Search ? "?" : k == ButtonPredefines.Glyph ? "" : "...";
		void BuildButtons()
		{
			if (bar == null) return;
			bar.Controls.Clear();
			// Only HideTextEditor is honoured; with DisableTextEditor the inner TextBox stays
			// fully editable in this stub, whereas DevExpress then refuses typed text and lets the
			// value change only through the buttons or the popup.
			if (Properties.TextEditStyle == TextEditStyles.HideTextEditor && Box != null) Box.Visible = false;
			foreach (var b in Properties.Buttons)
			{
				if (!b.Visible || ShowsOwnButton(b)) continue;
				var eb = b; var img = b.ImageOptions.Image;
				var btn = new Button { Text = string.IsNullOrEmpty(b.Caption) ? (img != null ? "" : Glyph(b.Kind)) : b.Caption, Image = img, Enabled = b.Enabled && Enabled, Margin = Padding.Empty, FlatStyle = FlatStyle.Flat, TabStop = false, Tag = b, Height = Math.Max(18, Height) };
				btn.Padding = Padding.Empty; btn.Width = b.Width > 0 ? b.Width : Math.Max(22, TextRenderer.MeasureText(btn.Text, btn.Font).Width + 10);
				btn.Click += (s, e) => { if (!Properties.ReadOnly || eb.Kind == ButtonPredefines.Glyph) OnClickButton(eb); };
				bar.Controls.Add(btn);
			}
		}
		internal override void OnPropertiesChanged() { BuildButtons(); base.OnPropertiesChanged(); }
		protected override void OnKeyDown(KeyEventArgs e)
		{
			base.OnKeyDown(e);
			if (e.Handled) return;
			foreach (var b in Properties.Buttons) if (b.Shortcut != null && b.Shortcut.Key != Keys.None && b.Shortcut.Key == e.KeyData) { OnClickButton(b); e.Handled = true; return; }
		}
	}

	/// <summary>An editor with a drop-down: a ToolStripDropDown that hosts PopupControl().</summary>
	public class PopupBaseEdit : ButtonEdit
	{
		ToolStripDropDown dd; bool accept;
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPopupBase();
		public new RepositoryItemPopupBase Properties => (RepositoryItemPopupBase)base.Properties;
		public event CancelEventHandler QueryPopUp;
		public event CancelEventHandler QueryCloseUp;
		public event EventHandler Popup;
		public event CloseUpEventHandler CloseUp;
		public event ClosedEventHandler Closed;
		public bool IsPopupOpen { get; private set; }
		protected virtual Control PopupControl() => null;
		protected virtual object PopupValue() => EditValue;
		protected override void OnClickButton(EditorButton b) { if (b.Kind == ButtonPredefines.Combo || b.Kind == ButtonPredefines.DropDown) { if (IsPopupOpen) ClosePopup(); else ShowPopup(); } else base.OnClickButton(b); }
		protected override void OnKeyDown(KeyEventArgs e)
		{
			if ((e.KeyCode == Keys.F4 && !e.Alt) || (e.Alt && e.KeyCode == Keys.Down)) { ShowPopup(); e.Handled = true; return; }
			base.OnKeyDown(e);
		}
		public virtual void ShowPopup()
		{
			if (Properties.ReadOnly || IsPopupOpen) return;
			var q = new CancelEventArgs(); QueryPopUp?.Invoke(this, q); if (q.Cancel || !Properties.RaiseQueryPopUp(this)) return;
			var c = PopupControl(); if (c == null) return;
			dd = new ToolStripDropDown { Padding = Padding.Empty, AutoClose = true };
			var host = new ToolStripControlHost(c) { Padding = Padding.Empty, Margin = Padding.Empty, AutoSize = false, Size = c.Size };
			dd.Items.Add(host);
			dd.Closed += (s, e) => { if (IsPopupOpen) EndPopup(accept, PopupCloseMode.Normal); };
			IsPopupOpen = true; accept = false;
			Popup?.Invoke(this, EventArgs.Empty); Properties.RaisePopup(this);
			dd.Show(this, new Point(0, Height));
		}
		/// <summary>Closes the popup taking its value.</summary>
		public void ClosePopup() { accept = true; if (dd != null && dd.Visible) dd.Close(); else if (IsPopupOpen) EndPopup(true, PopupCloseMode.Normal); }
		void EndPopup(bool acceptValue, PopupCloseMode mode)
		{
			// Cancel set by a QueryCloseUp handler, on the control event or on Properties, is
			// ignored here and the popup closes anyway; DevExpress keeps the popup open when a
			// QueryCloseUp handler cancels.
			var q = new CancelEventArgs(); QueryCloseUp?.Invoke(this, q); Properties.RaiseQueryCloseUp(this);
			IsPopupOpen = false;
			var e = new CloseUpEventArgs(PopupValue(), acceptValue, mode);
			CloseUp?.Invoke(this, e); Properties.RaiseCloseUp(this, e);
			if (e.AcceptValue) SetEditValue(e.Value, true);
			var ce = new ClosedEventArgs(mode); Closed?.Invoke(this, ce); Properties.RaiseClosed(this, ce);
			Box?.Focus();
		}
		protected void Accept() => ClosePopup();
	}

	public class DateEdit : PopupBaseEdit
	{
		MonthCalendar cal;
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemDateEdit { DisplayFormat = { FormatType = FormatType.DateTime, FormatString = "d" } };
		public new RepositoryItemDateEdit Properties => (RepositoryItemDateEdit)base.Properties;
		public DateTime DateTime { get => EditValue is DateTime d ? d : DateTime.MinValue; set => EditValue = value; }
		public override string Text { get => base.Text; set => EditValue = Properties.ParseText(value); }
		protected override Control PopupControl()
		{
			cal = new MonthCalendar { MaxSelectionCount = 1, FirstDayOfWeek = Day.Monday };
			if (EditValue is DateTime d && d >= cal.MinDate && d <= cal.MaxDate) cal.SetDate(d);
			cal.DateSelected += (s, e) => ClosePopup();
			return cal;
		}
		protected override object PopupValue() => cal?.SelectionStart.Date;
		/// <summary>A typed date outside MinValue..MaxValue is brought to the nearest limit when the editor validates; DateTime.MinValue is the null date, and a MaxValue of DateTime.MinValue (the default) sets no maximum.</summary>
		protected override void OnValidatingCore(CancelEventArgs e)
		{
			if (EditValue is DateTime d && d != DateTime.MinValue && (d < Properties.MinValue || Properties.MaxValue != DateTime.MinValue && d > Properties.MaxValue)) EditValue = d < Properties.MinValue ? Properties.MinValue : Properties.MaxValue;
			base.OnValidatingCore(e);
		}
		public event SpinEventHandler Spin;
		protected override void OnKeyDown(KeyEventArgs e)
		{
			if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && !e.Alt) { var a = new SpinEventArgs(e.KeyCode == Keys.Up); Spin?.Invoke(this, a); if (!a.Handled && EditValue is DateTime d && !Properties.ReadOnly) EditValue = d.AddDays(a.IsSpinUp ? 1 : -1); e.Handled = true; return; }
			base.OnKeyDown(e);
		}
	}
	public class TimeEdit : BaseSpinEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTimeEdit();
		public new RepositoryItemTimeEdit Properties => (RepositoryItemTimeEdit)base.Properties;
		public DateTime Time { get => EditValue is DateTime d ? d : EditValue is TimeSpan ts ? DateTime.MinValue + ts : DateTime.MinValue; set => EditValue = value; }
		protected override void DoSpin(bool up) => EditValue = Time.AddMinutes(up ? 1 : -1);
	}
	public class BaseSpinEdit : ButtonEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemBaseSpinEdit();
		public new RepositoryItemBaseSpinEdit Properties => (RepositoryItemBaseSpinEdit)base.Properties;
		public event SpinEventHandler Spin;
		protected override void OnClickButton(EditorButton b) { if (b.Kind == ButtonPredefines.SpinUp || b.Kind == ButtonPredefines.SpinDown) RaiseSpin(b.Kind == ButtonPredefines.SpinUp); else base.OnClickButton(b); }
		void RaiseSpin(bool up) { var e = new SpinEventArgs(up); Spin?.Invoke(this, e); if (!e.Handled && !Properties.RaiseSpin(this, up) && !Properties.ReadOnly) DoSpin(up); }
		protected virtual void DoSpin(bool up) { }
		protected override void OnKeyDown(KeyEventArgs e) { if (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) { RaiseSpin(e.KeyCode == Keys.Up); e.Handled = true; return; } base.OnKeyDown(e); }
	}
	public class SpinEdit : BaseSpinEdit
	{
		public SpinEdit() { Properties.Buttons.Clear(); Properties.Buttons.Add(new EditorButton(ButtonPredefines.SpinDown)); Properties.Buttons.Add(new EditorButton(ButtonPredefines.SpinUp)); EditValue = 0m; }
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemSpinEdit();
		public new RepositoryItemSpinEdit Properties => (RepositoryItemSpinEdit)base.Properties;
		public decimal Value { get { try { return Convert.ToDecimal(EditValue ?? 0m); } catch { return 0m; } } set => EditValue = value; }
		protected override void DoSpin(bool up)
		{
			var v = Value + (up ? Properties.Increment : -Properties.Increment);
			if (Properties.MaxValue != Properties.MinValue) v = Math.Max(Properties.MinValue, Math.Min(Properties.MaxValue, v));
			Value = v;
		}
	}

	/// <summary>Editors whose inner control is a ComboBox.</summary>
	public class ComboBoxEditBase : PopupBaseEdit
	{
		protected ComboBox Combo => Box as ComboBox;
		protected override Control CreateBox()
		{
			var c = new ComboBox { DropDownStyle = ComboBoxStyle.DropDown, FlatStyle = FlatStyle.Standard, IntegralHeight = false };
			c.SelectedIndexChanged += (s, e) => { if (!Syncing) BoxChanged(ItemValue(c.SelectedIndex)); OnSelectedIndexChanged(); };
			c.TextChanged += (s, e) => { if (!Syncing && c.DropDownStyle == ComboBoxStyle.DropDown && c.SelectedIndex < 0) BoxChanged(TextValue(c.Text)); };
			c.DropDown += (s, e) => { IsDropped = true; };
			c.DropDownClosed += (s, e) => { IsDropped = false; };
			return c;
		}
		protected bool IsDropped;
		protected override bool ShowsOwnButton(EditorButton b) => b.Kind == ButtonPredefines.Combo || b.Kind == ButtonPredefines.DropDown;
		protected virtual object ItemValue(int index) => index < 0 ? null : Combo.Items[index];
		protected virtual object TextValue(string text) => text;
		protected virtual int IndexOfValue(object v) => v == null ? -1 : Combo.Items.IndexOf(v);
		protected virtual IEnumerable<object> ItemsToShow() => Enumerable.Empty<object>();
		protected virtual void OnSelectedIndexChanged() { }
		protected void FillList()
		{
			if (Combo == null) return;
			var keep = Syncing;
			Combo.BeginUpdate(); Combo.Items.Clear(); foreach (var o in ItemsToShow()) Combo.Items.Add(o ?? ""); Combo.EndUpdate();
		}
		protected override void WriteBox(string text)
		{
			int i = IndexOfValue(EditValue);
			if (Combo.SelectedIndex != i) Combo.SelectedIndex = i;
			if (i < 0 && Combo.DropDownStyle == ComboBoxStyle.DropDown && Combo.Text != text) Combo.Text = text;
		}
		internal override void OnPropertiesChanged()
		{
			if (Combo != null)
			{
				Combo.DropDownStyle = Properties.TextEditStyle == TextEditStyles.Standard && AllowsText ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
				Combo.Enabled = Enabled && !Properties.ReadOnly;
				FillList();
			}
			base.OnPropertiesChanged();
		}
		protected virtual bool AllowsText => true;
		/// <summary>
		/// Opening goes straight to the native ComboBox list, so QueryPopUp, Popup, CloseUp and
		/// Closed are never raised for combo-based editors in this stub, and a QueryPopUp handler
		/// cannot stop the list; DevExpress raises these events around its own popup.
		/// </summary>
		public override void ShowPopup() { if (!Properties.ReadOnly && Combo != null) Combo.DroppedDown = true; }
		public int SelectedIndex { get => Combo.SelectedIndex; set { Combo.SelectedIndex = value; } }
		public object SelectedItem { get => Combo.SelectedItem; set => Combo.SelectedItem = value; }
	}
	public class ComboBoxEdit : ComboBoxEditBase
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemComboBox();
		public new RepositoryItemComboBox Properties => (RepositoryItemComboBox)base.Properties;
		protected override IEnumerable<object> ItemsToShow() => Properties.Items;
		public event EventHandler SelectedIndexChanged;
		protected override void OnSelectedIndexChanged() => SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
	}
	public class FontEdit : ComboBoxEdit
	{
		public FontEdit() { foreach (var f in FontFamily.Families) Properties.Items.Add(f.Name); }
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemFontEdit();
		public new RepositoryItemFontEdit Properties => (RepositoryItemFontEdit)base.Properties;
	}
	public class ImageComboBoxEdit : ComboBoxEditBase
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemImageComboBox();
		public new RepositoryItemImageComboBox Properties => (RepositoryItemImageComboBox)base.Properties;
		protected override bool AllowsText => false;
		protected override IEnumerable<object> ItemsToShow() => Properties.Items;
		protected override object ItemValue(int i) => i < 0 ? null : Properties.Items[i].Value;
		protected override int IndexOfValue(object v) { for (int i = 0; i < Properties.Items.Count; i++) if (Equals(Properties.Items[i].Value, v)) return i; return -1; }
		public event EventHandler SelectedIndexChanged;
		protected override void OnSelectedIndexChanged() => SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
	}
	public class ColorEdit : PopupBaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemColorEdit();
		public new RepositoryItemColorEdit Properties => (RepositoryItemColorEdit)base.Properties;
		public Color Color { get => EditValue is Color c ? c : EditValue is int i ? Color.FromArgb(i) : Color.Empty; set => EditValue = value; }
		/// <summary>
		/// A modal ColorDialog replaces the drop-down palette, and no QueryPopUp, Popup, CloseUp or
		/// Closed event is raised; the chosen colour is set through Color, so it arrives as a
		/// programmatic EditValue change, not a user edit, and IsModified stays unchanged.
		/// </summary>
		public override void ShowPopup() { using (var d = new ColorDialog { Color = Color }) if (d.ShowDialog(FindForm()) == DialogResult.OK) { Color = d.Color; } }
		protected override string FormatValue(object v, bool focused) => v is Color c ? c.Name : base.FormatValue(v, focused);
	}

	/// <summary>A ComboBox on a data source: DisplayMember shown, ValueMember as EditValue.</summary>
	public class LookUpEditBase : ComboBoxEditBase
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemLookUpEditBase();
		public new RepositoryItemLookUpEditBase Properties => (RepositoryItemLookUpEditBase)base.Properties;
		protected override bool AllowsText => false;
		IList rows;
		protected override IEnumerable<object> ItemsToShow()
		{
			rows = Properties.Rows;
			if (rows == null) yield break;
			foreach (var r in rows) yield return Convert.ToString(RepositoryItemLookUpEditBase.Field(r, Properties.DisplayMember));
		}
		protected override object ItemValue(int i) => i < 0 || rows == null || i >= rows.Count ? null : RepositoryItemLookUpEditBase.Field(rows[i], Properties.ValueMember);
		protected override int IndexOfValue(object v)
		{
			if (v == null || v is DBNull || rows == null) return -1;
			for (int i = 0; i < rows.Count; i++) { var k = RepositoryItemLookUpEditBase.Field(rows[i], Properties.ValueMember); if (Equals(k, v) || Convert.ToString(k) == Convert.ToString(v)) return i; }
			return -1;
		}
		protected override string FormatValue(object v, bool focused) => Properties.GetDisplayText(v);
		public int ItemIndex { get => IndexOfValue(EditValue); set => EditValue = ItemValue(value); }
	}
	public class LookUpEdit : LookUpEditBase
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemLookUpEdit();
		public new RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)base.Properties;
	}
	public class TreeListLookUpEdit : LookUpEditBase
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTreeListLookUpEdit();
		public new RepositoryItemTreeListLookUpEdit Properties => (RepositoryItemTreeListLookUpEdit)base.Properties;
	}

	public class PopupContainerEdit : PopupBaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPopupContainerEdit();
		public new RepositoryItemPopupContainerEdit Properties => (RepositoryItemPopupContainerEdit)base.Properties;
		protected override Control PopupControl() { var p = Properties.PopupControl; if (p != null) { p.Visible = true; p.Owner = this; } return p; }
		protected override object PopupValue() => Properties.ResultValue(this, EditValue);
		protected override string FormatValue(object v, bool focused) => Properties.GetDisplayText(v);
	}
	public class PopupContainerControl : PanelControl { public PopupContainerEdit OwnerEdit => Owner; internal PopupContainerEdit Owner; }
	public class CheckedComboBoxEdit : PopupContainerEdit
	{
		CheckedListBox list;
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemCheckedComboBoxEdit();
		public new RepositoryItemCheckedComboBoxEdit Properties => (RepositoryItemCheckedComboBoxEdit)base.Properties;
		public CheckedListBoxItemCollection Items => Properties.Items;
		protected override Control PopupControl()
		{
			list = new CheckedListBox { CheckOnClick = true, Width = Math.Max(Width, 120), Height = 16 * Math.Min(Math.Max(Items.Count, 1), Properties.DropDownRows) + 6 };
			var sel = Convert.ToString(EditValue).Split(Properties.SeparatorChar).Select(s => s.Trim()).ToList();
			foreach (var i in Items) list.Items.Add(i, sel.Contains(Convert.ToString(i.Value)) || i.CheckState == CheckState.Checked);
			return list;
		}
		protected override object PopupValue()
		{
			for (int i = 0; i < Items.Count; i++) Items[i].CheckState = list.GetItemChecked(i) ? CheckState.Checked : CheckState.Unchecked;
			return string.Join(Properties.SeparatorChar + " ", Items.Where(i => i.CheckState == CheckState.Checked).Select(i => Convert.ToString(i.Value)));
		}
	}
	public class BlobBaseEdit : PopupBaseEdit { }
	public class MemoExEdit : BlobBaseEdit
	{
		TextBox memo;
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemMemoExEdit();
		public new RepositoryItemMemoExEdit Properties => (RepositoryItemMemoExEdit)base.Properties;
		protected override Control PopupControl() { memo = new TextBox { Multiline = true, ScrollBars = ScrollBars.Vertical, Size = new Size(Math.Max(Width, 200), 120), Text = Convert.ToString(EditValue), ReadOnly = Properties.ReadOnly }; return memo; }
		protected override object PopupValue() => memo?.Text;
	}
	public class ImageEdit : BlobBaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemImageEdit();
		public new RepositoryItemImageEdit Properties => (RepositoryItemImageEdit)base.Properties;
		public Image Image { get => PictureEdit.ToImage(EditValue); set => EditValue = value; }
		protected override string FormatValue(object v, bool focused) => v == null ? "" : "(afbeelding)";
		protected override Control PopupControl() => new PictureBox { Image = Image, SizeMode = PictureBoxSizeMode.Zoom, Size = new Size(200, 150) };
	}

	public class CheckEdit : BaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemCheckEdit();
		protected override Control CreateBox()
		{
			var c = new CheckBox { AutoSize = false, BackColor = Color.Transparent };
			c.CheckStateChanged += (s, e) => { if (!Syncing) BoxChanged(c.CheckState == CheckState.Checked ? Properties.ValueChecked : c.CheckState == CheckState.Indeterminate ? Properties.ValueGrayed : Properties.ValueUnchecked); };
			return c;
		}
		public CheckEdit() { EditValue = false; }
		public new RepositoryItemCheckEdit Properties => (RepositoryItemCheckEdit)base.Properties;
		CheckBox Check => (CheckBox)Box;
		public bool Checked { get => Equals(EditValue, Properties.ValueChecked) || (EditValue is bool b && b && Equals(Properties.ValueChecked, true)); set => EditValue = value ? Properties.ValueChecked : Properties.ValueUnchecked; }
		public CheckState CheckState { get => Checked ? CheckState.Checked : Equals(EditValue, Properties.ValueUnchecked) ? CheckState.Unchecked : Properties.AllowGrayed ? CheckState.Indeterminate : CheckState.Unchecked; set => EditValue = value == CheckState.Checked ? Properties.ValueChecked : value == CheckState.Unchecked ? Properties.ValueUnchecked : Properties.ValueGrayed; }
		public event EventHandler CheckedChanged;
		protected override void OnEditValueChanged() { base.OnEditValueChanged(); CheckedChanged?.Invoke(this, EventArgs.Empty); }
		protected override void WriteBox(string text) { Check.ThreeState = Properties.AllowGrayed; Check.CheckState = CheckState; Check.Text = Properties.Caption; }
		internal override void OnPropertiesChanged() { if (Check != null) Check.Enabled = Enabled && !Properties.ReadOnly; base.OnPropertiesChanged(); }
		public override string Text { get => Properties.Caption; set => Properties.Caption = value; }
	}

	public class RadioGroup : BaseEdit
	{
		readonly TableLayoutPanel panel = new TableLayoutPanel { Dock = DockStyle.Fill, BackColor = Color.Transparent };
		public RadioGroup() { Controls.Add(panel); SetStyle(ControlStyles.Selectable, false); }
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemRadioGroup();
		public new RepositoryItemRadioGroup Properties => (RepositoryItemRadioGroup)base.Properties;
		public event EventHandler SelectedIndexChanged;
		public int SelectedIndex { get => Properties.Items.GetItemIndexByValue(EditValue); set => EditValue = value >= 0 && value < Properties.Items.Count ? Properties.Items[value].Value : null; }
		protected override void OnEditValueChanged() { base.OnEditValueChanged(); SelectedIndexChanged?.Invoke(this, EventArgs.Empty); }
		internal override void OnPropertiesChanged()
		{
			if (panel == null) return;
			panel.SuspendLayout(); panel.Controls.Clear();
			int n = Properties.Items.Count, cols = Properties.Columns > 0 ? Properties.Columns : n;
			panel.ColumnCount = Math.Max(1, cols); panel.ColumnStyles.Clear();
			for (int i = 0; i < panel.ColumnCount; i++) panel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f / panel.ColumnCount));
			for (int i = 0; i < n; i++)
			{
				var it = Properties.Items[i];
				var rb = new RadioButton { Text = it.Description, Enabled = it.Enabled && !Properties.ReadOnly, Tag = it, AutoSize = true, Checked = Equals(it.Value, EditValue) };
				rb.CheckedChanged += (s, e) => { if (rb.Checked && !Syncing) BoxChanged(it.Value); };
				Hook(rb); panel.Controls.Add(rb);
			}
			panel.ResumeLayout();
			base.OnPropertiesChanged();
		}
		protected override void WriteBox(string text) { if (panel != null) foreach (RadioButton rb in panel.Controls) rb.Checked = Equals(((RadioGroupItem)rb.Tag).Value, EditValue); }
	}

	public class PictureEdit : BaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPictureEdit();
		protected override Control CreateBox() => new PictureBox { SizeMode = PictureBoxSizeMode.Zoom, BackColor = Color.Transparent };
		public new RepositoryItemPictureEdit Properties => (RepositoryItemPictureEdit)base.Properties;
		public Image Image { get => ToImage(EditValue); set => EditValue = value; }
		internal static Image ToImage(object v) { if (v is Image i) return i; if (v is byte[] b && b.Length > 0) try { return Image.FromStream(new System.IO.MemoryStream(b)); } catch (ArgumentException) { } return null; }
		protected override void WriteBox(string text)
		{
			var pb = (PictureBox)Box; pb.Image = Image;
			pb.SizeMode = Properties.SizeMode == PictureSizeMode.Stretch ? PictureBoxSizeMode.StretchImage : Properties.SizeMode == PictureSizeMode.Clip ? PictureBoxSizeMode.Normal : PictureBoxSizeMode.Zoom;
		}
		protected DevExpress.Utils.Menu.DXPopupMenu Menu { get { var m = new DevExpress.Utils.Menu.DXPopupMenu(); m.Items.Add("Laden...", null, (s, e) => LoadImage()); m.Items.Add("Wissen", null, (s, e) => EditValue = null); return m; } }
		public void LoadImage() { using (var d = new OpenFileDialog()) if (d.ShowDialog() == DialogResult.OK) Image = Image.FromFile(d.FileName); }
	}

	public class ProgressBarControl : BaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemProgressBar();
		protected override Control CreateBox() => new ProgressBar();
		public new RepositoryItemProgressBar Properties => (RepositoryItemProgressBar)base.Properties;
		public int Position { get => EditValue == null ? 0 : Convert.ToInt32(EditValue); set => EditValue = value; }
		public void Increment(int v) => Position += v;
		public void PerformStep() => Position += Properties.Step;
		protected override void WriteBox(string text) { var p = (ProgressBar)Box; p.Minimum = Properties.Minimum; p.Maximum = Math.Max(Properties.Minimum, Properties.Maximum); p.Value = Math.Max(p.Minimum, Math.Min(p.Maximum, Position)); }
		protected override void OnParentEnabledChanged(EventArgs e) => base.OnParentEnabledChanged(e);
	}
	public class MarqueeProgressBarControl : BaseEdit
	{
		protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemMarqueeProgressBar();
		protected override Control CreateBox() => new ProgressBar { Style = ProgressBarStyle.Marquee };
		public new RepositoryItemMarqueeProgressBar Properties => (RepositoryItemMarqueeProgressBar)base.Properties;
		protected override void WriteBox(string text) { var p = (ProgressBar)Box; p.Style = Properties.Stopped ? ProgressBarStyle.Continuous : ProgressBarStyle.Marquee; p.MarqueeAnimationSpeed = Properties.MarqueeAnimationSpeed; }
	}

	public class LabelControl : BaseStyleControl
	{
		LabelAutoSizeMode mode;
		public LabelControl() { SetStyle(ControlStyles.Selectable, false); SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true); BackColor = Color.Transparent; Fit(); }
		public LabelAutoSizeMode AutoSizeMode { get => mode; set { mode = value; Fit(); } }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public LineLocation LineLocation { get; set; }
		public bool AutoEllipsis { get; set; }
		public bool LineVisible { get; set; }
		public Image Image { get => ImageOptions.Image; set { ImageOptions.Image = value; Invalidate(); } }
		public Color LineColor { get; set; }
		public bool UseMnemonic { get; set; } = true;
		protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Fit(); Invalidate(); }
		protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); Fit(); }
		protected override void ApplyAppearance() { base.ApplyAppearance(); Fit(); }
		void Fit()
		{
			if (mode == LabelAutoSizeMode.None) return;
			var s = TextRenderer.MeasureText(Text ?? "", Font, mode == LabelAutoSizeMode.Vertical ? new Size(Width, int.MaxValue) : Size.Empty, mode == LabelAutoSizeMode.Vertical ? TextFormatFlags.WordBreak : TextFormatFlags.Default);
			int w = s.Width + (Image != null ? Image.Width + 4 : 0);
			if (mode == LabelAutoSizeMode.Vertical) Height = s.Height + Padding.Vertical; else Size = new Size(w + Padding.Horizontal, Math.Max(s.Height, Image?.Height ?? 0) + Padding.Vertical);
		}
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			var r = new Rectangle(Padding.Left, Padding.Top, Width - Padding.Horizontal, Height - Padding.Vertical);
			if (Image != null) { e.Graphics.DrawImage(Image, r.X, r.Y + (r.Height - Image.Height) / 2, Image.Width, Image.Height); r.X += Image.Width + 4; r.Width -= Image.Width + 4; }
			var h = Appearance.TextOptions.HAlignment; var v = Appearance.TextOptions.VAlignment;
			var f = (h == HorzAlignment.Center ? TextFormatFlags.HorizontalCenter : h == HorzAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left)
				  | (v == VertAlignment.Top ? TextFormatFlags.Top : v == VertAlignment.Bottom ? TextFormatFlags.Bottom : TextFormatFlags.VerticalCenter)
				  | (Appearance.TextOptions.WordWrap == WordWrap.Wrap || mode == LabelAutoSizeMode.Vertical ? TextFormatFlags.WordBreak : 0) | (UseMnemonic ? 0 : TextFormatFlags.NoPrefix);
			TextRenderer.DrawText(e.Graphics, Text, Font, r, Enabled ? ForeColor : SystemColors.GrayText, f);
			if (LineVisible) using (var p = new Pen(LineColor.IsEmpty ? SystemColors.ControlDark : LineColor)) e.Graphics.DrawLine(p, 0, Height - 1, Width, Height - 1);
		}
	}

	/// <summary>
	/// SimpleButton here is a WinForms Button, so Button members such as FlatStyle and DialogResult
	/// come from that base; the DevExpress SimpleButton derives from its own BaseButton chain and
	/// is not a Button subclass.
	/// </summary>
	public class SimpleButton : Button, ISupportInitialize, IButtonControl
	{
		public SimpleButton() { }
		public new void PerformClick() { if (Enabled && Visible) OnClick(EventArgs.Empty); }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public BorderStyles ButtonStyle { get; set; }
		public bool AllowFocus { get => GetStyle(ControlStyles.Selectable); set => SetStyle(ControlStyles.Selectable, value); }
		public DefaultBoolean ShowFocusRectangle { get; set; }
		public void ResetSuperTip() => SuperTip = null;
		public ImageLocation ImageLocation { get => ImageOptions.Location; set => ImageOptions.Location = value; }
		public SuperToolTip SuperTip { get => st; set { st = value; (tt = tt ?? new ToolTip()).SetToolTip(this, value?.ToString()); } }
		SuperToolTip st; ToolTip tt;
		public string ToolTip { get => tt?.GetToolTip(this); set => (tt = tt ?? new ToolTip()).SetToolTip(this, value); }
		public ToolTipController ToolTipController { get; set; }
		public IStyleController StyleController { get; set; }
		public new Image Image { get => base.Image; set { base.Image = value; ImageOptions.Image = value; } }
		public void BeginInit() { }
		public void EndInit()
		{
			if (ImageOptions.Image != null && base.Image == null) base.Image = ImageOptions.Image;
			if (base.Image != null) { ImageAlign = ImageOptions.Location == ImageLocation.MiddleCenter ? ContentAlignment.MiddleCenter : ImageOptions.Location == ImageLocation.MiddleRight ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft; TextImageRelation = string.IsNullOrEmpty(Text) ? TextImageRelation.Overlay : TextImageRelation.ImageBeforeText; }
			if (Appearance.Options.UseFont) Font = Appearance.Font;
			if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor;
			if (!Appearance.BackColor.IsEmpty) BackColor = Appearance.BackColor;
		}
		protected override void OnCreateControl() { EndInit(); base.OnCreateControl(); }
	}

	public class PanelControl : Panel, ISupportInitialize
	{
		BorderStyles bs;
		public PanelControl() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.SupportsTransparentBackColor, true); Appearance.Changed += (s, e) => { if (!Appearance.BackColor.IsEmpty) BackColor = Appearance.BackColor; if (Appearance.Options.UseFont) Font = Appearance.Font; if (!Appearance.ForeColor.IsEmpty) ForeColor = Appearance.ForeColor; }; }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public new BorderStyles BorderStyle { get => bs; set { bs = value; Invalidate(); } }
		public Image ContentImage { get; set; }
		public ContentAlignment ContentImageAlignment { get; set; }
		public SuperToolTip SuperTip { get; set; }
		public string ToolTip { get; set; }
		public virtual void BeginInit() { }
		public virtual void EndInit() { }
		protected virtual bool DrawsBorder => bs != BorderStyles.NoBorder;
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			// ContentImage is always drawn at the top-left corner at its natural size, ignoring
			// ContentImageAlignment, while DevExpress places the content image according to that
			// alignment.
			if (ContentImage != null) e.Graphics.DrawImage(ContentImage, 0, 0);
			if (DrawsBorder) ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
		}
		public override string Text { get => base.Text; set { base.Text = value; Invalidate(); } }
	}
	public class GroupCaptionCustomDrawEventArgs : EventArgs
	{
		public GroupCaptionCustomDrawEventArgs(Graphics g, Rectangle r, AppearanceObject a, string text) { Graphics = g; CaptionBounds = r; Appearance = a; Caption = text; Cache = new DevExpress.Utils.Drawing.GraphicsCache(g); }
		public Graphics Graphics { get; }
		public DevExpress.Utils.Drawing.GraphicsCache Cache { get; }
		public Rectangle CaptionBounds { get; }
		public Rectangle Bounds => CaptionBounds;
		public AppearanceObject Appearance { get; }
		public string Caption { get; }
		public bool Handled { get; set; }
	}
	public delegate void GroupCaptionCustomDrawEventHandler(object sender, GroupCaptionCustomDrawEventArgs e);
	/// <summary>A panel with a caption bar; children sit below the caption.</summary>
	public class GroupControl : PanelControl
	{
		bool showCaption = true;
		public GroupControl() { AppearanceCaption.Changed += (s, e) => { PerformLayout(); Invalidate(); }; }
		public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
		public ImageOptions CaptionImageOptions { get; } = new ImageOptions();
		public Image CaptionImage { get => CaptionImageOptions.Image; set { CaptionImageOptions.Image = value; Invalidate(); } }
		public GroupElementLocation CustomHeaderButtonsLocation { get; set; }
		public event GroupCaptionCustomDrawEventHandler CustomDrawCaption;
		protected override bool DrawsBorder => BorderStyle != BorderStyles.NoBorder;
		int CaptionHeight => showCaption ? Math.Max(AppearanceCaption.Font.Height, CaptionImage?.Height ?? 0) + 6 : 0;
		public override Rectangle DisplayRectangle { get { var r = base.DisplayRectangle; int h = CaptionHeight; return new Rectangle(r.X, r.Y + h, r.Width, Math.Max(0, r.Height - h)); } }
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (!showCaption) return;
			var r = new Rectangle(0, 0, Width, CaptionHeight);
			var a = new GroupCaptionCustomDrawEventArgs(e.Graphics, r, AppearanceCaption, Text);
			CustomDrawCaption?.Invoke(this, a);
			if (a.Handled) return;
			using (var b = new SolidBrush(AppearanceCaption.BackColor.IsEmpty ? SystemColors.ControlLight : AppearanceCaption.BackColor)) e.Graphics.FillRectangle(b, r);
			int x = 4;
			if (CaptionImage != null) { e.Graphics.DrawImage(CaptionImage, x, (r.Height - CaptionImage.Height) / 2, CaptionImage.Width, CaptionImage.Height); x += CaptionImage.Width + 4; }
			TextRenderer.DrawText(e.Graphics, Text, AppearanceCaption.Options.UseFont ? AppearanceCaption.Font : Font, new Rectangle(x, 0, Width - x, r.Height), AppearanceCaption.ForeColor.IsEmpty ? ForeColor : AppearanceCaption.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
		}
	}
	public class XtraScrollableControl : ContainerControl, ISupportInitialize
	{
		public XtraScrollableControl() { AutoScroll = true; }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public void BeginInit() { }
		public void EndInit() { }
	}
	public class XtraUserControl : UserControl
	{
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public SuperToolTip SuperTip { get; set; }
		public string ToolTip { get; set; }
	}
	public class FormIconOptions { public Icon Icon { get; set; } public Image Image { get; set; } }
	public class XtraForm : Form
	{
		public XtraForm() { IconOptions2 = new FormIconOptions(); }
		FormIconOptions IconOptions2;
		public FormIconOptions IconOptions { get { if (IconOptions2.Icon != null && IconOptions2.Icon != base.Icon) base.Icon = IconOptions2.Icon; return IconOptions2; } }
		protected override void OnLoad(EventArgs e) { if (IconOptions2.Icon != null) Icon = IconOptions2.Icon; if (Appearance.Options.UseFont) Font = Appearance.Font; if (!Appearance.BackColor.IsEmpty) BackColor = Appearance.BackColor; base.OnLoad(e); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public bool CloseBox { get; set; } = true;
		protected override CreateParams CreateParams { get { var p = base.CreateParams; if (!CloseBox) p.ClassStyle |= 0x200; return p; } }
	}
	public enum FormBorderEffect { Default, None, Shadow }

	public class SplitGroupPanel : Panel { public AppearanceObject AppearanceCaption { get; } = new AppearanceObject(); }
	public enum SplitFixedPanel { None, Panel1, Panel2 }
	/// <summary>Two panels with a splitter, on a WinForms SplitContainer.</summary>
	public class SplitContainerControl : Control, ISupportInitialize
	{
		readonly SplitContainer sc = new SplitContainer { Dock = DockStyle.Fill };
		public SplitContainerControl() { Controls.Add(sc); sc.Panel1.Controls.Add(Panel1); sc.Panel2.Controls.Add(Panel2); Panel1.Dock = Panel2.Dock = DockStyle.Fill; Horizontal = true; }
		public SplitGroupPanel Panel1 { get; } = new SplitGroupPanel();
		public SplitGroupPanel Panel2 { get; } = new SplitGroupPanel();
		public bool Horizontal { get => sc.Orientation == Orientation.Vertical; set => sc.Orientation = value ? Orientation.Vertical : Orientation.Horizontal; }
		public SplitFixedPanel FixedPanel { get => (SplitFixedPanel)(int)sc.FixedPanel; set => sc.FixedPanel = (FixedPanel)(int)value; }
		public bool IsSplitterFixed { get => sc.IsSplitterFixed; set => sc.IsSplitterFixed = value; }
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public void BeginInit() { }
		public void EndInit() { }
	}

	public class BaseListBoxControl : BaseControl
	{
		protected readonly ListBox List = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
		public BaseListBoxControl() { Controls.Add(List); List.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e); List.DoubleClick += (s, e) => OnDoubleClick(e); List.Click += (s, e) => OnClick(e); List.KeyDown += (s, e) => OnKeyDown(e); List.MouseDown += (s, e) => OnMouseDown(e); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public BorderStyles BorderStyle { get; set; }
		public object DataSource { get => List.DataSource; set => List.DataSource = value; }
		public string DisplayMember { get => List.DisplayMember; set => List.DisplayMember = value; }
		public string ValueMember { get => List.ValueMember; set => List.ValueMember = value; }
		public int SelectedIndex { get => List.SelectedIndex; set => List.SelectedIndex = value; }
		public object SelectedItem { get => List.SelectedItem; set => List.SelectedItem = value; }
		public object SelectedValue { get => List.SelectedValue; set => List.SelectedValue = value; }
		public int ItemCount => List.Items.Count;
		/// <summary>
		/// The setter has an empty body, so ItemHeight always reports the inner ListBox's own
		/// height; in DevExpress ListBoxControl.ItemHeight can be set to change the row height.
		/// </summary>
		public int ItemHeight { get => List.ItemHeight; set { } }
		public bool IncrementalSearch { get; set; }
		public bool ShowFocusRect { get; set; } = true;
		public IStyleController StyleController { get; set; }
		public SortOrder SortOrder { get => List.Sorted ? SortOrder.Ascending : SortOrder.None; set => List.Sorted = value != SortOrder.None; }
		public event EventHandler SelectedIndexChanged;
	}
	public class ListBoxControl : BaseListBoxControl { public ListBox.ObjectCollection Items => List.Items; }
	public class ImageListBoxControl : BaseListBoxControl { public ListBox.ObjectCollection Items => List.Items; }
	public class CheckedListBoxControl : BaseListBoxControl
	{
		readonly CheckedListBox clb = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
		public CheckedListBoxControl() { Controls.Remove(List); Controls.Add(clb); clb.ItemCheck += (s, e) => ItemCheck?.Invoke(this, new ItemCheckEventArgs(e.Index, e.NewValue, e.CurrentValue)); }
		public CheckedListBox.ObjectCollection Items => clb.Items;
		public string CheckMember { get; set; }
		public CheckStyles CheckStyle { get; set; }
		public new object DataSource { get => clb.DataSource; set => clb.DataSource = value; }
		public new string DisplayMember { get => clb.DisplayMember; set => clb.DisplayMember = value; }
		public new string ValueMember { get => clb.ValueMember; set => clb.ValueMember = value; }
		public new int SelectedIndex { get => clb.SelectedIndex; set => clb.SelectedIndex = value; }
		public bool GetItemChecked(int i) => clb.GetItemChecked(i);
		public void SetItemChecked(int i, bool v) => clb.SetItemChecked(i, v);
		public event ItemCheckEventHandler ItemCheck;
	}

	public enum TileItemContentAlignment { Default, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight, Manual }
	public enum TileItemImageScaleMode { Default, Stretch, StretchHorizontal, StretchVertical, ZoomInside, ZoomOutside, Squeeze }
	public enum TileItemSize { Default, Small, Medium, Wide, Large }
	public class TileItemElement { public string Text { get; set; } public Image Image { get; set; } public AppearanceObject Appearance => Normal; public AppearanceObject Normal { get; } = new AppearanceObject(); public Point ImageLocation { get; set; } }
	public class TileItemEventArgs : EventArgs { public TileItemEventArgs(TileItem i) { Item = i; } public TileItem Item { get; } }
	public delegate void TileItemClickEventHandler(object sender, TileItemEventArgs e);
	public class TileItem : Component
	{
		public string Name { get; set; }
		public string Text { get => Elements.Count > 0 ? Elements[0].Text : null; set { if (Elements.Count == 0) Elements.Add(new TileItemElement()); Elements[0].Text = value; } }
		public Collection<TileItemElement> Elements { get; } = new Collection<TileItemElement>();
		public TileItemSize ItemSize { get; set; }
		public object Tag { get; set; }
		public bool Enabled { get; set; } = true;
		public bool Visible { get; set; } = true;
		public bool Checked { get; set; }
		public Image BackgroundImage { get; set; }
		public TileItemContentAlignment BackgroundImageAlignment { get; set; }
		public TileItemImageScaleMode BackgroundImageScaleMode { get; set; }
		public Appearances AppearanceItem { get; } = new Appearances();
		public int Id { get; set; }
		internal void RaiseClick(TileControl c) => c.RaiseItemClick(this);
	}
	public class TileGroup : Component { public string Name { get; set; } public string Text { get; set; } public ListItems<TileItem> Items { get; } = new ListItems<TileItem>(); }
	/// <summary>Tiles as buttons in a flow panel.</summary>
	public class TileControl : FlowLayoutPanel, ISupportInitialize
	{
		public TileControl() { AutoScroll = true; Groups.Changed = () => { foreach (var g in Groups) g.Items.Changed = Rebuild; Rebuild(); }; }
		public ListItems<TileGroup> Groups { get; } = new ListItems<TileGroup>();
		protected bool AnimateArrival { get; set; }
		public new Padding Padding { get => base.Padding; set => base.Padding = value; }
		public event TileItemClickEventHandler ItemClick;
		internal void RaiseItemClick(TileItem i) => ItemClick?.Invoke(this, new TileItemEventArgs(i));
		public void BeginInit() { }
		public void EndInit() => Rebuild();
		/// <summary>
		/// Each visible item becomes one plain Button (120 by 120, 240 wide for Wide, 60 high for
		/// Small), laid out by the flow panel; group captions, Checked, BackgroundImage and
		/// AppearanceItem are not shown, unlike DevExpress TileControl, which paints the tiles
		/// itself inside titled groups.
		/// </summary>
		public void Rebuild()
		{
			Controls.Clear();
			foreach (var g in Groups) foreach (var it in g.Items)
				{
					if (!it.Visible) continue;
					var item = it; var img = it.Elements.Select(x => x.Image).FirstOrDefault(x => x != null);
					var b = new Button { Text = it.Text, Image = img, TextImageRelation = TextImageRelation.ImageAboveText, Enabled = it.Enabled, Size = new Size(it.ItemSize == TileItemSize.Wide ? 240 : 120, it.ItemSize == TileItemSize.Small ? 60 : 120) };
					b.Click += (s, e) => item.RaiseClick(this);
					Controls.Add(b);
				}
		}
	}

	public static class XtraMessageBox
	{
		public static bool AllowCustomLookAndFeel { get; set; }
		public static bool AllowHtmlText { get; set; }
		/// <summary>
		/// The call goes to the standard WinForms MessageBox, so AllowCustomLookAndFeel and
		/// AllowHtmlText have no effect in this stub; DevExpress XtraMessageBox shows its own
		/// skinned dialog and renders HTML tags in the text when AllowHtmlText is on.
		/// </summary>
		public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons b, MessageBoxIcon i, MessageBoxDefaultButton d) => MessageBox.Show(owner, text, caption, b, i, d);
	}
}
