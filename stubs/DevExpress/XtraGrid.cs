// Stands in for DevExpress WinForms XtraGrid and XtraTreeList: views over a DataGridView / TreeView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid
{
	public class ViewRepositoryCollection : Collection<BaseView> { public void AddRange(BaseView[] v) { foreach (var x in v) Add(x); } }
	public class GridLevelNode { public GridLevelNodeCollection Nodes { get; } = new GridLevelNodeCollection(); public BaseView LevelTemplate { get; set; } public string RelationName { get; set; } }
	public class GridLevelNodeCollection : Collection<GridLevelNode> { public GridLevelNode Add(string relation, BaseView template) { var n = new GridLevelNode { RelationName = relation, LevelTemplate = template }; Add(n); return n; } }
	public class GridControlNavigator { public NavigatorButtons Buttons { get; } = new NavigatorButtons(); public bool Visible { get; set; } public Padding Margin { get; set; } public AppearanceObject Appearance { get; } = new AppearanceObject(); }
	public class NavigatorButtons { public NavigatorButton Remove { get; } = new NavigatorButton(); }
	public class NavigatorButton { public bool Visible { get; set; } = true; public bool Enabled { get; set; } = true; }

	/// <summary>The grid control: shows its MainView's columns of DataSource in a DataGridView.</summary>
	public class GridControl : BaseControl
	{
		public const int InvalidRowHandle = int.MinValue, NewItemRowHandle = int.MinValue + 1, AutoFilterRowHandle = int.MinValue + 2;
		internal readonly GridBox Box;
		BaseView main; object ds; string dm = "";
		public GridControl()
		{
			Box = new GridBox(this) { Dock = DockStyle.Fill }; Controls.Add(Box); Size = new Size(400, 200);
			Box.KeyDown += (s, e) => OnKeyDown(e); Box.KeyUp += (s, e) => OnKeyUp(e); Box.KeyPress += (s, e) => OnKeyPress(e);
			Box.Click += (s, e) => OnClick(e); Box.DoubleClick += (s, e) => OnDoubleClick(e); Box.MouseDown += (s, e) => OnMouseDown(e); Box.MouseUp += (s, e) => OnMouseUp(e);
			Box.GotFocus += (s, e) => OnGotFocus(e); Box.LostFocus += (s, e) => OnLostFocus(e);
		}
		public ViewRepositoryCollection ViewCollection { get; } = new ViewRepositoryCollection();
		public RepositoryItemCollection RepositoryItems { get; } = new RepositoryItemCollection();
		public GridLevelNode LevelTree { get; } = new GridLevelNode();
		public GridControlNavigator EmbeddedNavigator { get; } = new GridControlNavigator();
		public BaseView MainView { get => main; set { main = value; if (value != null) { if (!ViewCollection.Contains(value)) ViewCollection.Add(value); value.Attach(this); } Rebind(); } }
		public BaseView DefaultView => main;
		/// <summary>
		/// The setter discards the value in this stub and the getter always returns MainView,
		/// unlike DevExpress, where setting FocusedView moves focus to the given view, such as a
		/// detail view.
		/// </summary>
		public BaseView FocusedView { get => main; set { } }
		public ViewRepositoryCollection Views => ViewCollection;
		public object DataSource { get => ds; set { ds = value; Rebind(); DataSourceChanged?.Invoke(this, EventArgs.Empty); } }
		public string DataMember { get => dm; set { dm = value ?? ""; Rebind(); } }
		public event EventHandler DataSourceChanged;
		public event EventHandler Load;
		protected override void OnCreateControl() { base.OnCreateControl(); Load?.Invoke(this, EventArgs.Empty); }
		public bool IsFocused => ContainsFocus;
		/// <summary>
		/// The point is ignored in this stub and MainView is always returned, unlike DevExpress,
		/// which returns the view under the point and may return a detail view or none.
		/// </summary>
		public BaseView GetViewAt(Point p) => main;
		public void RefreshDataSource() { (main as ColumnView)?.RefreshData(); }
		/// <summary>
		/// This is an empty body in this stub, unlike DevExpress, where ForceInitialize makes the
		/// control finish its initialization and load its data at once. Here binding happens on
		/// MainView, DataSource, DataMember and EndInit.
		/// </summary>
		public void ForceInitialize() { }
		public override void EndInit() => Rebind();
		internal void Rebind() => (main as ColumnView)?.Bind();
		public new bool Focus() => Box.Focus();
		/// <summary>
		/// This is an empty body in this stub, so nothing is printed, unlike DevExpress, where
		/// Print sends the grid to the printing system. GridView.Print calls it and so does nothing
		/// either.
		/// </summary>
		public void Print() { }
		void ExportToText(string path, string sep)
		{
			var sb = new System.Text.StringBuilder();
			foreach (DataGridViewRow r in Box.Rows) sb.AppendLine(string.Join(sep, r.Cells.Cast<DataGridViewCell>().Where(c => c.OwningColumn.Visible).Select(c => Convert.ToString(c.FormattedValue))));
			System.IO.File.WriteAllText(path, sb.ToString());
		}
	}

	/// <summary>The DataGridView under a GridControl; it never edits itself, the view puts an editor over the cell.</summary>
	internal class GridBox : DataGridView
	{
		readonly GridControl grid;
		public GridBox(GridControl g)
		{
			grid = g; ReadOnly = true; AutoGenerateColumns = false; AllowUserToAddRows = false; AllowUserToDeleteRows = false; AllowUserToResizeRows = false;
			SelectionMode = DataGridViewSelectionMode.FullRowSelect; MultiSelect = false; RowHeadersWidth = 24; BackgroundColor = SystemColors.Window; BorderStyle = BorderStyle.None;
			DoubleBuffered = true; StandardTab = true;
		}
		ColumnView View => grid.MainView as ColumnView;
		/// <summary>Enter, Tab and Escape close or cancel an open cell editor; Enter or F2 opens one; otherwise Enter only raises KeyDown.</summary>
		protected override bool ProcessDialogKey(Keys k)
		{
			var v = View; var key = k & Keys.KeyCode;
			if (v?.ActiveEditor != null && (key == Keys.Enter || key == Keys.Tab || key == Keys.Escape)) { v.EditorKey(k); return true; }
			if (v != null && (key == Keys.Enter || key == Keys.F2) && v.CanEditFocused) { v.ShowEditor(); return true; }
			if (key == Keys.Enter) { OnKeyDown(new KeyEventArgs(k)); return true; }
			return base.ProcessDialogKey(k);
		}
		protected override bool ProcessDataGridViewKey(KeyEventArgs e) => e.KeyCode == Keys.Enter || base.ProcessDataGridViewKey(e);
		protected override void OnKeyPress(KeyPressEventArgs e)
		{
			base.OnKeyPress(e);
			var v = View;
			if (!e.Handled && v != null && v.ActiveEditor == null && !char.IsControl(e.KeyChar) && v.CanEditFocused) { e.Handled = true; v.ShowEditor(e.KeyChar.ToString()); }
		}
	}
}

namespace DevExpress.XtraGrid.Columns
{
	public enum FixedStyle { None, Left, Right }
	public class OptionsColumn
	{
		public bool AllowEdit { get; set; } = true; public bool ReadOnly { get; set; } public bool AllowFocus { get; set; } = true;
		public DefaultBoolean AllowSort { get; set; }
		public bool TabStop { get; set; } = true;
	}
	public enum AutoFilterCondition { Default, Like, Equals, Contains, EndsWith }
	public enum FilterPopupMode { Default, List, Date }
	public class ColumnFilterInfo { public ColumnFilterInfo() { } public ColumnFilterInfo(string filter) { FilterString = filter; } public string FilterString { get; } = ""; public static readonly ColumnFilterInfo Empty = new ColumnFilterInfo(); }
	public class GridColumnSortInfo { public GridColumnSortInfo(GridColumn c, ColumnSortOrder o) { Column = c; SortOrder = o; } public GridColumn Column { get; } public ColumnSortOrder SortOrder { get; } }
	public class GridColumnSortInfoCollection : Collection<GridColumnSortInfo>
	{
		public void AddRange(GridColumnSortInfo[] s) { foreach (var x in s) Add(x); }
		protected override void InsertItem(int i, GridColumnSortInfo s) { base.InsertItem(i, s); s.Column.SortOrder = s.SortOrder; }
	}
	/// <summary>A column: a FieldName of the data, shown with Caption when Visible.</summary>
	public class GridColumn : Component
	{
		int vis = -1; string caption, fieldName = ""; RepositoryItem edit; int width = 75; ColumnSortOrder sort; ColumnFilterInfo filter = ColumnFilterInfo.Empty;
		internal ColumnView view;
		void Changed() => view?.LayoutChanged();
		public string Name { get; set; }
		public string FieldName { get => fieldName; set { fieldName = value ?? ""; Changed(); } }
		public string Caption { get => caption ?? fieldName; set { caption = value; Changed(); } }
		public bool Visible { get => vis >= 0; set { if (value == Visible) return; vis = value ? (view == null ? 0 : view.Columns.Max(c => c.vis) + 1) : -1; Changed(); } }
		public int VisibleIndex { get => vis; set { vis = value; Changed(); } }
		public int Width { get => width; set { width = value; Changed(); } }
		public int MinWidth { get; set; } = 20;
		public int MaxWidth { get; set; }
		public RepositoryItem ColumnEdit { get => edit; set { edit = value; Changed(); } }
		public string ColumnEditName => edit?.Name ?? "";
		public RepositoryItem RealColumnEdit => edit ?? view?.DefaultEdit(this);
		public FormatInfo DisplayFormat { get; } = new FormatInfo();
		public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
		public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
		public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
		public ColumnSortOrder SortOrder { get => sort; set { sort = value; Changed(); } }
		public UnboundColumnType UnboundType { get; set; }
		public Type ColumnType => view?.FieldType(FieldName) ?? typeof(object);
		public FixedStyle Fixed { get; set; }
		public string ToolTip { get; set; }
		public ShowButtonModeEnum ShowButtonMode { get; set; }
		public ColumnFilterInfo FilterInfo { get => filter; set { filter = value ?? ColumnFilterInfo.Empty; view?.ApplyFilter(); } }
		public void ClearFilter() => FilterInfo = ColumnFilterInfo.Empty;
		public ColumnView View => view;
		public override string ToString() => Caption;
	}
	public class GridColumnCollection : Collection<GridColumn>
	{
		readonly ColumnView view;
		internal GridColumnCollection(ColumnView v) { view = v; }
		public GridColumn this[string fieldName] => ColumnByFieldName(fieldName);
		public GridColumn ColumnByFieldName(string f) => this.FirstOrDefault(c => string.Equals(c.FieldName, f, StringComparison.OrdinalIgnoreCase));
		public void AddRange(GridColumn[] cols) { foreach (var c in cols) base.InsertItem(Count, Own(c)); view.LayoutChanged(); }
		GridColumn Own(GridColumn c) { c.view = view; return c; }
		protected override void InsertItem(int i, GridColumn c) { base.InsertItem(i, Own(c)); view.LayoutChanged(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); view.LayoutChanged(); }
		protected override void ClearItems() { base.ClearItems(); view.LayoutChanged(); }
	}
	public class LayoutViewColumn : GridColumn { public Views.Layout.LayoutViewField LayoutViewField { get; set; } }
}

namespace DevExpress.XtraGrid.Views.Base
{
	public enum ShowFilterPanelMode { Default, ShowAlways, Never }
	public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedRow, ShowForFocusedCell, ShowOnlyInEditor }
	public class FocusedRowChangedEventArgs : EventArgs { public FocusedRowChangedEventArgs(int prev, int focused) { PrevFocusedRowHandle = prev; FocusedRowHandle = focused; } public int PrevFocusedRowHandle { get; } public int FocusedRowHandle { get; } }
	public delegate void FocusedRowChangedEventHandler(object sender, FocusedRowChangedEventArgs e);
	public class FocusedColumnChangedEventArgs : EventArgs { public FocusedColumnChangedEventArgs(GridColumn prev, GridColumn focused) { PrevFocusedColumn = prev; FocusedColumn = focused; } public GridColumn PrevFocusedColumn { get; } public GridColumn FocusedColumn { get; } }
	public delegate void FocusedColumnChangedEventHandler(object sender, FocusedColumnChangedEventArgs e);
	public class RowObjectEventArgs : EventArgs { public RowObjectEventArgs(int h, object row) { RowHandle = h; Row = row; } public int RowHandle { get; } public object Row { get; } }
	public class ValidateRowEventArgs : RowObjectEventArgs { public ValidateRowEventArgs(int h, object row) : base(h, row) { } public bool Valid { get; set; } = true; public string ErrorText { get; set; } = ""; }
	public delegate void ValidateRowEventHandler(object sender, ValidateRowEventArgs e);
	public class InvalidRowExceptionEventArgs : ExceptionEventArgs { public InvalidRowExceptionEventArgs(string text, int h, object row) : base(text, null) { RowHandle = h; Row = row; } public int RowHandle { get; } public object Row { get; } }
	public delegate void InvalidRowExceptionEventHandler(object sender, InvalidRowExceptionEventArgs e);
	public class CellValueChangedEventArgs : EventArgs { public CellValueChangedEventArgs(int h, GridColumn c, object v) { RowHandle = h; Column = c; Value = v; } public int RowHandle { get; } public GridColumn Column { get; } public object Value { get; } }
	public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
	public class CustomColumnDisplayTextEventArgs : EventArgs
	{
		public CustomColumnDisplayTextEventArgs(GridColumn c, object v, string text, int listRow) { Column = c; Value = v; DisplayText = text; ListSourceRowIndex = listRow; }
		public GridColumn Column { get; } public object Value { get; } public string DisplayText { get; set; } public int ListSourceRowIndex { get; }
	}
	public delegate void CustomColumnDisplayTextEventHandler(object sender, CustomColumnDisplayTextEventArgs e);
	public class CustomColumnDataEventArgs : EventArgs
	{
		/// <summary>
		/// The get flag is dropped and the args have no IsGetData or IsSetData, unlike DevExpress.
		/// A CustomUnboundColumnData handler therefore cannot ask whether a call from
		/// GetRowCellValue or SetRowCellValue is a read or a write.
		/// </summary>
		public CustomColumnDataEventArgs(GridColumn c, int listRow, object row, object value, bool get) { Column = c; ListSourceRowIndex = listRow; Row = row; Value = value; }
		public GridColumn Column { get; } public int ListSourceRowIndex { get; } public object Row { get; } public object Value { get; set; }
	}
	public delegate void CustomColumnDataEventHandler(object sender, CustomColumnDataEventArgs e);
	public class RowAllowEventArgs : EventArgs { public RowAllowEventArgs(int h, bool allow) { RowHandle = h; Allow = allow; } public int RowHandle { get; } public bool Allow { get; set; } }
	public delegate void RowAllowEventHandler(object sender, RowAllowEventArgs e);
	public class RowFilterEventArgs : EventArgs { public RowFilterEventArgs(int listRow, bool visible) { ListSourceRow = listRow; Visible = visible; } public int ListSourceRow { get; } public bool Visible { get; set; } public bool Handled { get; set; } }
	public delegate void RowFilterEventHandler(object sender, RowFilterEventArgs e);
	public class RowCellCustomDrawEventArgs : EventArgs
	{
		public RowCellCustomDrawEventArgs(Graphics g, Rectangle r, AppearanceObject a, int h, GridColumn c, object v, string t) { Graphics = g; Bounds = r; Appearance = a; RowHandle = h; Column = c; CellValue = v; DisplayText = t; Cache = new DevExpress.Utils.Drawing.GraphicsCache(g); }
		public Graphics Graphics { get; } public DevExpress.Utils.Drawing.GraphicsCache Cache { get; } public Rectangle Bounds { get; } public AppearanceObject Appearance { get; } public int RowHandle { get; } public GridColumn Column { get; } public object CellValue { get; } public string DisplayText { get; set; } public bool Handled { get; set; }
		public DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo Cell { get; internal set; }
	}
	public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);

	/// <summary>A view of a GridControl.</summary>
	public class BaseView : Component, ISupportInitialize
	{
		GridControl grid;
		public GridControl GridControl { get => grid; set { if (value != null && value != grid) Attach(value); } }
		internal virtual void Attach(GridControl g) { grid = g; }
		public virtual bool CloseEditor() => true;
		public virtual bool UpdateCurrentRow() => true;
		public string Name { get; set; }
		public string ViewCaption { get; set; }
		public Appearances Appearance { get; } = new Appearances();
		public Appearances AppearancePrint { get; } = new Appearances();
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public object DataSource => GridControl?.DataSource is IListSource ? DataHelper.List(GridControl.DataSource, GridControl.DataMember) : GridControl?.DataSource;
		/// <summary>
		/// This is always false in this stub, even while ColumnView.ActiveEditor holds an open
		/// editor, unlike DevExpress, where IsEditing is true while a cell editor is shown.
		/// </summary>
		public bool IsEditing => false;
		public event EventHandler Click;
		public event EventHandler DoubleClick;
		public event KeyEventHandler KeyDown;
		public event MouseEventHandler MouseDown;
		public event EventHandler GotFocus;
		public event EventHandler LostFocus;
		public event EventHandler DataSourceChanged;
		internal void RaiseClick(EventArgs e) => Click?.Invoke(this, e);
		internal void RaiseDoubleClick(EventArgs e) => DoubleClick?.Invoke(this, e);
		internal void RaiseKeyDown(KeyEventArgs e) => KeyDown?.Invoke(this, e);
		internal void RaiseMouseDown(MouseEventArgs e) => MouseDown?.Invoke(this, e);
		internal void RaiseGotFocus() => GotFocus?.Invoke(this, EventArgs.Empty);
		internal void RaiseLostFocus() => LostFocus?.Invoke(this, EventArgs.Empty);
		internal void RaiseDataSourceChanged() => DataSourceChanged?.Invoke(this, EventArgs.Empty);
		public virtual bool Focus() => GridControl?.Focus() ?? false;
		public virtual void BeginInit() { }
		public virtual void EndInit() { }
		public virtual void BeginUpdate() { }
		public virtual void EndUpdate() { }
		public virtual void LayoutChanged() { }
		public BaseHitInfo CalcHitInfo(Point p) => CalcHitInfoCore(p);
		protected virtual BaseHitInfo CalcHitInfoCore(Point p) => new GridHitInfo();
	}
	public class BaseHitInfo { public Point HitPoint { get; set; } }

	/// <summary>A view with columns and focused row (rows are handles 0..RowCount-1 in shown order).</summary>
	public class ColumnView : BaseView
	{
		public ColumnView() { Columns = new GridColumnCollection(this); }
		public GridColumnCollection Columns { get; }
		public GridColumnSortInfoCollection SortInfo { get; } = new GridColumnSortInfoCollection();
		internal GridBox Box => GridControl?.Box;
		bool binding; int lastRow = GridControl.InvalidRowHandle; GridColumn lastCol; int updates; bool rowModified;
		readonly Dictionary<GridColumn, DataGridViewColumn> map = new Dictionary<GridColumn, DataGridViewColumn>();
		public BaseEdit ActiveEditor { get; private set; }
		int editRow; GridColumn editCol;

		public event FocusedRowChangedEventHandler FocusedRowChanged;
		public event FocusedColumnChangedEventHandler FocusedColumnChanged;
		public event CellValueChangedEventHandler CellValueChanged;
		public event CustomColumnDisplayTextEventHandler CustomColumnDisplayText;
		public event CustomColumnDataEventHandler CustomUnboundColumnData;
		public event CancelEventHandler ShowingEditor;
		public event EventHandler ShownEditor;
		public event EventHandler HiddenEditor;
		public event BaseContainerValidateEditorEventHandler ValidatingEditor;
		public event InvalidValueExceptionEventHandler InvalidValueException;
		public event ValidateRowEventHandler ValidateRow;
		public event InvalidRowExceptionEventHandler InvalidRowException;
		public event InitNewRowEventHandler InitNewRow;
		public event RowObjectEventHandler RowUpdated;
		public event RowAllowEventHandler BeforeLeaveRow;
		public event RowFilterEventHandler CustomRowFilter;
		public event RowCellCustomDrawEventHandler CustomDrawCell;
		public event Data.SelectionChangedEventHandler SelectionChanged;
		public event RowStyleEventHandler RowStyle;

		internal override void Attach(GridControl g)
		{
			base.Attach(g);
			var b = g.Box;
			b.CellFormatting += OnCellFormatting;
			b.CellPainting += OnCellPainting;
			b.CurrentCellChanged += (s, e) => SyncFocus();
			b.DataBindingComplete += (s, e) => { ApplySort(); SyncFocus(); };
			b.CellMouseClick += OnCellMouseClick;
			b.CellMouseDown += (s, e) => downOnFocused = e.RowIndex >= 0 && e.RowIndex == FocusedRowHandle && e.ColumnIndex == b.CurrentCell?.ColumnIndex;
			b.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) RaiseDoubleClick(e); };
			b.RowValidating += OnRowValidating;
			b.SelectionChanged += (s, e) => SelectionChanged?.Invoke(this, new Data.SelectionChangedEventArgs());
			b.KeyDown += (s, e) => { RaiseKeyDown(e); if (!e.Handled && e.KeyCode == Keys.Space && FocusedColumn?.RealColumnEdit is RepositoryItemCheckEdit && CanEditFocused) { ToggleCheck(FocusedRowHandle, FocusedColumn); e.Handled = true; } };
			b.Click += (s, e) => RaiseClick(e);
			b.MouseDown += (s, e) => RaiseMouseDown(e);
			b.GotFocus += (s, e) => RaiseGotFocus();
			b.LostFocus += (s, e) => RaiseLostFocus();
		}
		bool downOnFocused;

		// ---- binding and columns ----
		internal IList List => Box?.DataSource == null ? null : (Box.BindingContext?[Box.DataSource, Box.DataMember] as CurrencyManager)?.List;
		internal Type FieldType(string f) { var p = Prop(f); return p?.PropertyType ?? typeof(object); }
		PropertyDescriptor Prop(string f)
		{
			if (GridControl?.DataSource == null || string.IsNullOrEmpty(f)) return null;
			var props = DataHelper.Props(GridControl.DataSource, GridControl.DataMember);
			return props.Find(f, true);
		}
		internal void Bind()
		{
			var g = GridControl; if (g == null) return;
			binding = true;
			try
			{
				HideEditor();
				g.Box.DataSource = null;
				if (Columns.Count == 0 && (g.DataSource is IList || g.DataSource is IListSource)) PopulateColumns();
				BuildColumns();
				var src = g.DataSource is IList || g.DataSource is IListSource ? g.DataSource : g.DataSource is IEnumerable en && !(g.DataSource is string) ? en.Cast<object>().ToList() : null;
				if (src != null) { g.Box.DataMember = g.DataMember; g.Box.DataSource = src; }
				ApplyFilter(); ApplyStyles();
			}
			finally { binding = false; }
			RaiseDataSourceChanged();
			SyncFocus();
		}
		public void PopulateColumns()
		{
			var g = GridControl; if (g?.DataSource == null) return;
			Columns.Clear();
			int i = 0;
			foreach (PropertyDescriptor p in DataHelper.Props(g.DataSource, g.DataMember))
				if (!typeof(IList).IsAssignableFrom(p.PropertyType) || p.PropertyType == typeof(byte[])) Columns.Add(new GridColumn { FieldName = p.Name, Caption = p.DisplayName, VisibleIndex = i++ });
		}
		/// <summary>
		/// This is an empty body in this stub and the argument is ignored, unlike DevExpress, where
		/// this overload creates columns from the fields of the given data source. Only the
		/// parameterless PopulateColumns builds columns here.
		/// </summary>
		public void PopulateColumns(object ds) { }
		public override void LayoutChanged() { if (GridControl != null && !binding && updates == 0) BuildColumns(); }
		public override void BeginUpdate() => updates++;
		public override void EndUpdate() { if (--updates <= 0) { updates = 0; LayoutChanged(); } }
		void BuildColumns()
		{
			var b = Box; if (b == null) return;
			var cur = FocusedRowHandle;
			b.Columns.Clear(); map.Clear();
			foreach (var c in Columns.Where(x => x.Visible).OrderBy(x => x.VisibleIndex).ToList())
			{
				var ri = c.RealColumnEdit;
				DataGridViewColumn dc = ri is RepositoryItemCheckEdit ? new DataGridViewCheckBoxColumn() : ri is RepositoryItemPictureEdit || ri is RepositoryItemImageEdit ? new DataGridViewImageColumn { ImageLayout = DataGridViewImageCellLayout.Zoom } : (DataGridViewColumn)new DataGridViewTextBoxColumn();
				dc.Name = c.Name ?? c.FieldName; dc.HeaderText = c.Caption; dc.Width = Math.Max(c.Width, 5); dc.MinimumWidth = Math.Max(2, Math.Min(c.MinWidth, dc.Width)); dc.Tag = c;
				if (c.UnboundType == UnboundColumnType.Bound) dc.DataPropertyName = c.FieldName;
				dc.SortMode = AllowSort(c) ? DataGridViewColumnSortMode.Automatic : DataGridViewColumnSortMode.NotSortable;
				if (c.AppearanceCell.Options.UseFont || c.AppearanceCell.FontSizeDelta != 0) dc.DefaultCellStyle.Font = c.AppearanceCell.Font;
				if (!c.AppearanceCell.BackColor.IsEmpty) dc.DefaultCellStyle.BackColor = c.AppearanceCell.BackColor;
				if (!c.AppearanceCell.ForeColor.IsEmpty) dc.DefaultCellStyle.ForeColor = c.AppearanceCell.ForeColor;
				var h = c.AppearanceCell.TextOptions.HAlignment;
				if (h != HorzAlignment.Default) dc.DefaultCellStyle.Alignment = h == HorzAlignment.Far ? DataGridViewContentAlignment.MiddleRight : h == HorzAlignment.Center ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
				b.Columns.Add(dc); map[c] = dc;
			}
			if (b.Columns.Count > 0 && b.Columns.Cast<DataGridViewColumn>().All(x => x.Width < 40) == false && AutoWidth) b.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
			// Mono's DataGridView adds no row for an item while it has no column, yet removes one for each removed item: a hidden column keeps a row an item.
			if (b.Columns.Count == 0) b.Columns.Add(new DataGridViewTextBoxColumn { Visible = false });
			ApplyStyles();
			if (cur >= 0 && cur < b.Rows.Count) FocusedRowHandle = cur;
		}
		protected virtual bool AutoWidth => false;
		protected virtual bool AllowSort(GridColumn c) => c.OptionsColumn.AllowSort != DefaultBoolean.False;
		protected virtual void ApplyStyles() { }
		void ApplySort()
		{
			var c = Columns.FirstOrDefault(x => x.SortOrder != ColumnSortOrder.None && map.ContainsKey(x));
			if (c == null || Box == null || !(List is IBindingList bl && bl.SupportsSorting)) return;
			var dir = c.SortOrder == ColumnSortOrder.Descending ? ListSortDirection.Descending : ListSortDirection.Ascending;
			if (Box.SortedColumn == map[c] && Box.SortOrder == (dir == ListSortDirection.Ascending ? SortOrder.Ascending : SortOrder.Descending)) return;
			Box.Sort(map[c], dir);
		}
		internal void ApplyFilter()
		{
			var f = string.Join(" AND ", Columns.Where(c => !string.IsNullOrEmpty(c.FilterInfo.FilterString)).Select(c => "(" + c.FilterInfo.FilterString + ")").Concat(string.IsNullOrEmpty(filterString) ? new string[0] : new[] { "(" + filterString + ")" }).Concat(string.IsNullOrEmpty(findFilter) ? new string[0] : new[] { findFilter }));
			if (List is IBindingListView lv && lv.SupportsFiltering) { if (f.Length == 0) lv.RemoveFilter(); else lv.Filter = f; }
		}
		string filterString = "", findFilter = "";
		public void ApplyFindFilter(string text)
		{
			var cols = Columns.Where(c => c.Visible && FieldType(c.FieldName) == typeof(string)).ToList();
			findFilter = string.IsNullOrEmpty(text) || cols.Count == 0 ? "" : "(" + string.Join(" OR ", cols.Select(c => "[" + c.FieldName + "] LIKE '%" + text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]") + "%'")) + ")";
			ApplyFilter();
		}
		public void ClearFindFilter() => ApplyFindFilter("");
		internal RepositoryItem DefaultEdit(GridColumn c)
		{
			var t = FieldType(c.FieldName); t = Nullable.GetUnderlyingType(t) ?? t;
			if (t == typeof(bool)) return new RepositoryItemCheckEdit();
			if (t == typeof(byte[]) || typeof(Image).IsAssignableFrom(t)) return new RepositoryItemPictureEdit();
			if (t == typeof(DateTime)) return new RepositoryItemDateEdit();
			return new RepositoryItemTextEdit();
		}
		internal void BestFit(GridColumn c) { if (map.TryGetValue(c, out var dc)) Box.AutoResizeColumn(dc.Index); }
		public void BestFitColumns() => Box?.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);
		/// <summary>
		/// The flag is ignored in this stub and the call always resizes to the displayed cells.
		/// </summary>
		public void BestFitColumns(bool b) => BestFitColumns();

		// ---- display ----
		GridColumn ColOf(int colIndex) => colIndex >= 0 && Box != null && colIndex < Box.Columns.Count ? Box.Columns[colIndex].Tag as GridColumn : null;
		public string GetDisplayText(GridColumn c, object v, int h)
		{
			var ri = c.ColumnEdit;
			string t = ri != null && (ri is RepositoryItemLookUpEditBase || ri is RepositoryItemImageComboBox || ri is RepositoryItemRadioGroup) ? ri.GetDisplayText(v)
				: c.DisplayFormat.FormatType != FormatType.None ? c.DisplayFormat.GetDisplayText(v) : ri != null ? ri.GetDisplayText(v) : v == null || v is DBNull ? "" : Convert.ToString(v);
			var a = new CustomColumnDisplayTextEventArgs(c, v, t, GetDataSourceRowIndex(h)); CustomColumnDisplayText?.Invoke(this, a);
			return a.DisplayText;
		}
		void OnCellFormatting(object s, DataGridViewCellFormattingEventArgs e)
		{
			var c = ColOf(e.ColumnIndex); if (c == null || e.RowIndex < 0) return;
			var v = c.UnboundType != UnboundColumnType.Bound ? GetRowCellValue(e.RowIndex, c) : e.Value;
			var ri = c.RealColumnEdit;
			if (ri is RepositoryItemCheckEdit ce) e.Value = Equals(v, ce.ValueChecked) || (v is bool bb && bb && Equals(ce.ValueChecked, true));
			else if (ri is RepositoryItemPictureEdit || ri is RepositoryItemImageEdit) e.Value = PictureEdit.ToImage(v);
			else e.Value = GetDisplayText(c, v, e.RowIndex);
			e.FormattingApplied = true;
			if (RowStyle != null) { var a = new RowStyleEventArgs(e.RowIndex); RowStyle(this, a); Style(e.CellStyle, a.Appearance); }
		}
		static void Style(DataGridViewCellStyle s, AppearanceObject a)
		{
			if (!a.BackColor.IsEmpty) s.BackColor = s.SelectionBackColor = a.BackColor;
			if (!a.ForeColor.IsEmpty) s.ForeColor = s.SelectionForeColor = a.ForeColor;
			if (a.Options.UseFont) s.Font = a.Font;
		}
		void OnCellPainting(object s, DataGridViewCellPaintingEventArgs e)
		{
			if (CustomDrawCell == null || e.RowIndex < 0) return;
			var c = ColOf(e.ColumnIndex); if (c == null) return;
			var t = Convert.ToString(e.FormattedValue); var ri = c.RealColumnEdit;
			var a = new RowCellCustomDrawEventArgs(e.Graphics, e.CellBounds, new AppearanceObject(), e.RowIndex, c, GetRowCellValue(e.RowIndex, c), t) { Cell = new DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo { ViewInfo = ri is RepositoryItemButtonEdit ? new DevExpress.XtraEditors.ViewInfo.ButtonEditViewInfo(ri) : new DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo(ri) } };
			CustomDrawCell(this, a);
			if (a.Handled) { e.Handled = true; return; }
			if (a.DisplayText == t && a.Appearance.ForeColor.IsEmpty) return;
			e.PaintBackground(e.ClipBounds, Box.Rows[e.RowIndex].Selected);
			TextRenderer.DrawText(e.Graphics, a.DisplayText, e.CellStyle.Font, e.CellBounds, a.Appearance.ForeColor.IsEmpty ? e.CellStyle.ForeColor : a.Appearance.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
			e.Handled = true;
		}

		// ---- rows ----
		public int RowCount => Box?.Rows.Count ?? 0;
		public int DataRowCount => RowCount;
		public bool IsValidRowHandle(int h) => h >= 0 && h < RowCount;
		public bool IsNewItemRow(int h) => h == GridControl.NewItemRowHandle;
		public int FocusedRowHandle
		{
			get { var c = Box?.CurrentCell; return c != null ? c.RowIndex : RowCount > 0 && Box.CurrentRow != null ? Box.CurrentRow.Index : GridControl.InvalidRowHandle; }
			set
			{
				if (Box == null || !IsValidRowHandle(value)) return;
				CloseEditor();
				int col = Box.CurrentCell?.ColumnIndex ?? FirstFocusableColumn();
				if (col < 0) return;
				try { Box.CurrentCell = Box.Rows[value].Cells[col]; } catch (InvalidOperationException) { }
				SyncFocus();
			}
		}
		int FirstFocusableColumn() { for (int i = 0; i < Box.Columns.Count; i++) if (Box.Columns[i].Visible) return i; return -1; }
		public GridColumn FocusedColumn
		{
			get => ColOf(Box?.CurrentCell?.ColumnIndex ?? -1);
			set { if (value != null && map.TryGetValue(value, out var dc) && IsValidRowHandle(FocusedRowHandle)) { CloseEditor(); Box.CurrentCell = Box.Rows[FocusedRowHandle].Cells[dc.Index]; SyncFocus(); } }
		}
		void SyncFocus()
		{
			if (binding || Box == null) return;
			int h = FocusedRowHandle; var col = FocusedColumn;
			if (h != lastRow) { int p = lastRow; lastRow = h; rowModified = false; FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs(p, h)); }
			if (col != lastCol) { var p = lastCol; lastCol = col; FocusedColumnChanged?.Invoke(this, new FocusedColumnChangedEventArgs(p, col)); }
		}
		public object GetRow(int h) => IsValidRowHandle(h) ? Box.Rows[h].DataBoundItem : null;
		public object GetFocusedRow() => GetRow(FocusedRowHandle);
		public DataRow GetDataRow(int h) => (GetRow(h) as DataRowView)?.Row;
		public int GetDataSourceRowIndex(int h) { var r = GetRow(h); var l = Box?.DataSource == null ? null : DataHelper.List(GridControl.DataSource, GridControl.DataMember); if (r == null) return -1; if (r is DataRowView drv && drv.Row.Table != null) return drv.Row.Table.Rows.IndexOf(drv.Row); return l?.IndexOf(r) ?? -1; }
		public object GetRowCellValue(int h, string field) => GetRowCellValue(h, Columns[field] ?? new GridColumn { FieldName = field });
		public object GetRowCellValue(int h, GridColumn c)
		{
			var r = GetRow(h); if (r == null || c == null) return null;
			if (c.UnboundType != UnboundColumnType.Bound) { var a = new CustomColumnDataEventArgs(c, GetDataSourceRowIndex(h), r, null, true); CustomUnboundColumnData?.Invoke(this, a); return a.Value; }
			return TypeDescriptor.GetProperties(r)[c.FieldName]?.GetValue(r);
		}
		public string GetRowCellDisplayText(int h, GridColumn c) => GetDisplayText(c, GetRowCellValue(h, c), h);
		public string GetRowCellDisplayText(int h, string field) => GetRowCellDisplayText(h, Columns[field] ?? new GridColumn { FieldName = field });
		public object GetFocusedRowCellValue(string field) => GetRowCellValue(FocusedRowHandle, field);
		public object GetFocusedRowCellValue(GridColumn c) => GetRowCellValue(FocusedRowHandle, c);
		public object FocusedValue => GetRowCellValue(FocusedRowHandle, FocusedColumn);
		public void SetRowCellValue(int h, string field, object v) => SetRowCellValue(h, Columns[field] ?? new GridColumn { FieldName = field }, v);
		public void SetRowCellValue(int h, GridColumn c, object v)
		{
			var r = GetRow(h); if (r == null || c == null) return;
			if (c.UnboundType != UnboundColumnType.Bound) CustomUnboundColumnData?.Invoke(this, new CustomColumnDataEventArgs(c, GetDataSourceRowIndex(h), r, v, false));
			else
			{
				var p = TypeDescriptor.GetProperties(r)[c.FieldName]; if (p == null || p.IsReadOnly) return;
				p.SetValue(r, Coerce(v, p.PropertyType, r is DataRowView));
			}
			rowModified = true;
			Box.InvalidateRow(h);
			CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(h, c, v));
		}
		static object Coerce(object v, Type t, bool dataRow)
		{
			if (v == null || v is DBNull) return dataRow ? DBNull.Value : null;
			var u = Nullable.GetUnderlyingType(t) ?? t;
			if (u.IsInstanceOfType(v) || u == typeof(object)) return v;
			if (v is string s && s.Length == 0 && u != typeof(string)) return dataRow ? DBNull.Value : null;
			try { return u.IsEnum ? Enum.ToObject(u, v) : Convert.ChangeType(v, u); } catch (FormatException) { return v; } catch (InvalidCastException) { return v; }
		}
		public void SetFocusedRowCellValue(string field, object v) => SetRowCellValue(FocusedRowHandle, field, v);
		public void SetFocusedRowCellValue(GridColumn c, object v) => SetRowCellValue(FocusedRowHandle, c, v);
		public void DeleteRow(int h) { var r = GetRow(h); if (r is DataRowView drv) drv.Delete(); else if (r != null && List is IList l && !l.IsReadOnly && !l.IsFixedSize) l.Remove(r); }
		/// <summary>
		/// The added item gets an ordinary handle, RowCount - 1, which InitNewRow and
		/// FocusedRowHandle receive, unlike DevExpress, where AddNewRow focuses the new item row
		/// with handle GridControl.NewItemRowHandle. IsNewItemRow therefore stays false for rows
		/// added this way.
		/// </summary>
		public void AddNewRow()
		{
			if (!(List is IBindingList bl) || !bl.AllowNew) return;
			CloseEditor();
			bl.AddNew();
			int h = RowCount - 1;
			InitNewRow?.Invoke(this, new InitNewRowEventArgs(h));
			FocusedRowHandle = h; rowModified = true;
		}
		protected void UpdateCurrentRowCore() => UpdateCurrentRow();
		public int GetFocusedDataSourceRowIndex() => GetDataSourceRowIndex(FocusedRowHandle);
		protected object EditingCell => FocusedColumn;
		protected void ActivateEditor(object cell) => ShowEditor();
		protected bool AllowAutoPopulateColumns => true;
		public IList<GridColumn> VisibleColumns => Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).ToList();
		public override bool UpdateCurrentRow()
		{
			if (!CloseEditor()) return false;
			if (!ValidateCurrentRow()) return false;
			var r = GetFocusedRow();
			(r as IEditableObject)?.EndEdit();
			if (rowModified) RowUpdated?.Invoke(this, new RowObjectEventArgs(FocusedRowHandle, r));
			rowModified = false; return true;
		}
		public void CancelUpdateCurrentRow() { HideEditor(); (GetFocusedRow() as IEditableObject)?.CancelEdit(); rowModified = false; Box?.Invalidate(); }
		bool ValidateCurrentRow()
		{
			if (!rowModified || ValidateRow == null) return true;
			int h = FocusedRowHandle; var a = new ValidateRowEventArgs(h, GetRow(h)); ValidateRow(this, a);
			if (a.Valid) return true;
			var x = new InvalidRowExceptionEventArgs(a.ErrorText, h, a.Row); InvalidRowException?.Invoke(this, x);
			if (x.ExceptionMode == ExceptionMode.DisplayError) MessageBox.Show(x.ErrorText, x.WindowCaption);
			return x.ExceptionMode == ExceptionMode.Ignore;
		}
		void OnRowValidating(object s, DataGridViewCellCancelEventArgs e)
		{
			if (binding) return;
			if (!CloseEditor() || !ValidateCurrentRow()) { e.Cancel = true; return; }
			var a = new RowAllowEventArgs(e.RowIndex, true); BeforeLeaveRow?.Invoke(this, a); if (!a.Allow) { e.Cancel = true; return; }
			if (rowModified) { (GetRow(e.RowIndex) as IEditableObject)?.EndEdit(); RowUpdated?.Invoke(this, new RowObjectEventArgs(e.RowIndex, GetRow(e.RowIndex))); }
		}
		public void RefreshData()
		{
			if (Box?.DataSource == null) { GridControl?.Rebind(); return; }
			(Box.BindingContext?[Box.DataSource, Box.DataMember] as CurrencyManager)?.Refresh();
			Box.Invalidate(); SyncFocus();
		}
		public void RefreshRow(int h) { if (IsValidRowHandle(h)) Box.InvalidateRow(h); }
		public void RefreshRowCell(int h, GridColumn c) => RefreshRow(h);
		public void MoveFirst() => FocusedRowHandle = 0;
		public void MoveLast() => FocusedRowHandle = RowCount - 1;
		public void MoveNext() => FocusedRowHandle = FocusedRowHandle + 1;
		public void MoveBy(int n) => FocusedRowHandle = Math.Max(0, Math.Min(RowCount - 1, FocusedRowHandle + n));
		public void SetColumnError(GridColumn c, string text) { if (c != null && map.TryGetValue(c, out var dc) && IsValidRowHandle(FocusedRowHandle)) Box.Rows[FocusedRowHandle].Cells[dc.Index].ErrorText = text ?? ""; else if (IsValidRowHandle(FocusedRowHandle)) Box.Rows[FocusedRowHandle].ErrorText = text ?? ""; }
		public void ClearColumnErrors() { if (IsValidRowHandle(FocusedRowHandle)) { var r = Box.Rows[FocusedRowHandle]; r.ErrorText = ""; foreach (DataGridViewCell c in r.Cells) c.ErrorText = ""; } }

		// ---- editing: an editor made from the column's repository item over the cell ----
		protected virtual bool ViewEditable => true;
		internal bool CanEdit(GridColumn c) => c != null && ViewEditable && c.OptionsColumn.AllowEdit && !c.OptionsColumn.ReadOnly && c.OptionsColumn.AllowFocus;
		internal bool CanEditFocused => IsValidRowHandle(FocusedRowHandle) && CanEdit(FocusedColumn);
		void OnCellMouseClick(object s, DataGridViewCellMouseEventArgs e)
		{
			if (e.RowIndex < 0) return;
			var c = ColOf(e.ColumnIndex);
			RaiseRowClick(e.RowIndex, c, e);
			if (c == null || e.Button != MouseButtons.Left || !CanEdit(c)) return;
			var ri = c.RealColumnEdit;
			if (ri is RepositoryItemCheckEdit) { ToggleCheck(e.RowIndex, c); return; }
			if (ri is RepositoryItemButtonEdit be && be.TextEditStyle == TextEditStyles.HideTextEditor) { ShowEditor(); var b = be.Buttons.FirstOrDefault(x => x.Visible); if (b != null) (ActiveEditor as ButtonEdit)?.PerformClick(b); return; }
			if (downOnFocused) ShowEditor();
		}
		protected virtual void RaiseRowClick(int h, GridColumn c, MouseEventArgs e) { }
		void ToggleCheck(int h, GridColumn c)
		{
			var ce = (RepositoryItemCheckEdit)c.RealColumnEdit;
			var q = new CancelEventArgs(); ShowingEditor?.Invoke(this, q); if (q.Cancel || ce.ReadOnly) return;
			var v = GetRowCellValue(h, c);
			bool on = Equals(v, ce.ValueChecked) || (v is bool bb && bb && Equals(ce.ValueChecked, true));
			object nv = on ? ce.ValueUnchecked : ce.ValueChecked;
			var a = new BaseContainerValidateEditorEventArgs(nv); ValidatingEditor?.Invoke(this, a);
			if (a.Valid) SetRowCellValue(h, c, a.Value);
		}
		public void ShowEditor() => ShowEditor(null);
		internal void ShowEditor(string typed)
		{
			int h = FocusedRowHandle; var c = FocusedColumn;
			if (ActiveEditor != null || !IsValidRowHandle(h) || !CanEdit(c)) return;
			var q = new CancelEventArgs(); ShowingEditor?.Invoke(this, q); if (q.Cancel) return;
			var ri = c.RealColumnEdit;
			if (ri is RepositoryItemCheckEdit) { ToggleCheck(h, c); return; }
			var ed = ri.CreateEditor();
			ed.Adopt(ri);
			if (ri.DisplayFormat.FormatType == FormatType.None && c.DisplayFormat.FormatType != FormatType.None) { ed.Properties.DisplayFormat.FormatType = c.DisplayFormat.FormatType; ed.Properties.DisplayFormat.FormatString = c.DisplayFormat.FormatString; }
			ed.EditValue = GetRowCellValue(h, c);
			ed.IsModified = false;
			ed.Bounds = Box.GetCellDisplayRectangle(map[c].Index, h, false);
			ed.KeyDown += EditorKeyDown;
			ed.Leave += (s, e) => { if (ActiveEditor == s) CloseEditor(); };
			editRow = h; editCol = c; ActiveEditor = ed;
			Box.Controls.Add(ed); ed.Focus();
			if (typed != null && ed is TextEdit te && !(ed is ComboBoxEditBase)) { te.EditValue = ri is RepositoryItemTextEdit rt ? rt.ParseText(typed) : typed; te.IsModified = true; te.SelectionStart = typed.Length; }
			ShownEditor?.Invoke(this, EventArgs.Empty);
		}
		internal void EditorKey(Keys k)
		{
			if ((k & Keys.KeyCode) == Keys.Escape) HideEditor();
			else if (CloseEditor() && (k & Keys.KeyCode) == Keys.Tab) MoveColumn((k & Keys.Shift) != 0 ? -1 : 1);
		}
		void EditorKeyDown(object s, KeyEventArgs e)
		{
			if (e.Handled) return;
			if (e.KeyCode == Keys.Escape || e.KeyCode == Keys.Enter || e.KeyCode == Keys.Tab) { e.Handled = e.SuppressKeyPress = true; EditorKey(e.KeyData); }
			else if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && !(s is MemoEdit) && !(s is ComboBoxEditBase)) { e.Handled = true; if (CloseEditor()) MoveBy(e.KeyCode == Keys.Up ? -1 : 1); }
		}
		void MoveColumn(int d) { var cs = Box.CurrentCell; if (cs == null) return; int i = cs.ColumnIndex + d; if (i >= 0 && i < Box.Columns.Count) Box.CurrentCell = Box.Rows[cs.RowIndex].Cells[i]; }
		public bool PostEditor()
		{
			var ed = ActiveEditor; if (ed == null) return true;
			var a = new BaseContainerValidateEditorEventArgs(ed.EditValue); ValidatingEditor?.Invoke(this, a);
			if (!a.Valid)
			{
				var x = new InvalidValueExceptionEventArgs(a.ErrorText ?? "Invalid value", null, a.Value); InvalidValueException?.Invoke(this, x);
				if (x.ExceptionMode == ExceptionMode.DisplayError) MessageBox.Show(x.ErrorText, x.WindowCaption);
				if (x.ExceptionMode != ExceptionMode.Ignore) return false;
			}
			if (ed.IsModified || !Equals(a.Value, GetRowCellValue(editRow, editCol))) SetRowCellValue(editRow, editCol, a.Value);
			ed.IsModified = false;
			return true;
		}
		public bool ValidateEditor() => PostEditor();
		public bool CloseEditor(bool cause) => CloseEditor();
		public override bool CloseEditor() { if (ActiveEditor == null) return true; if (!PostEditor()) return false; HideEditor(); return true; }
		public void HideEditor()
		{
			var ed = ActiveEditor; if (ed == null) return;
			ActiveEditor = null; ed.KeyDown -= EditorKeyDown;
			ed.Properties.Owner = null;
			bool refocus = ed.ContainsFocus;
			Box.Controls.Remove(ed); ed.Dispose();
			if (refocus) Box.Focus();
			HiddenEditor?.Invoke(this, EventArgs.Empty);
		}
		public override bool Focus() => Box?.Focus() ?? false;
	}
	public class RowStyleEventArgs : EventArgs { public RowStyleEventArgs(int h) { RowHandle = h; } public int RowHandle { get; } public AppearanceObject Appearance { get; } = new AppearanceObject(); }
	public delegate void RowStyleEventHandler(object sender, RowStyleEventArgs e);
	public delegate void RowObjectEventHandler(object sender, RowObjectEventArgs e);
}

namespace DevExpress.XtraGrid.Views.Grid
{
	public enum DrawFocusRectStyle { None, RowFocus, RowFullFocus }
	public enum NewItemRowPosition { None, Top, Bottom }
	public enum GroupFooterShowMode { Hidden }
	public class InitNewRowEventArgs : EventArgs { public InitNewRowEventArgs(int h) { RowHandle = h; } public int RowHandle { get; } }
	public delegate void InitNewRowEventHandler(object sender, InitNewRowEventArgs e);
	public class GridOptionsView
	{
		public bool ShowIndicator { get; set; } = true; public bool ShowGroupPanel { get; set; } = true; public bool EnableAppearanceEvenRow { get; set; }
		public ShowFilterPanelMode ShowFilterPanelMode { get; set; } public bool ShowColumnHeaders { get; set; } = true; public bool ColumnAutoWidth { get; set; } = true; public NewItemRowPosition NewItemRowPosition { get; set; }
		public DefaultBoolean ShowVerticalLines { get; set; } 
		public bool RowAutoHeight { get; set; }
		public int BestFitMaxRowCount { get; set; } = -1; 
	}
	public class GridOptionsBehavior { public bool Editable { get; set; } = true; public bool ReadOnly { get; set; } public DefaultBoolean AllowAddRows { get; set; } public DefaultBoolean AllowDeleteRows { get; set; } public DefaultBoolean AllowPixelScrolling { get; set; } }
	public class GridOptionsSelection { public bool EnableAppearanceFocusedCell { get; set; } = true; public bool EnableAppearanceFocusedRow { get; set; } = true; public bool MultiSelect { get; set; } public bool UseIndicatorForSelection { get; set; } = true; }
	public class GridOptionsCustomization { public bool AllowFilter { get; set; } = true; public bool AllowGroup { get; set; } = true; public bool AllowSort { get; set; } = true; public bool AllowColumnMoving { get; set; } = true; }
	public class GridOptionsMenu { public bool EnableColumnMenu { get; set; } = true; public bool EnableFooterMenu { get; set; } = true; public bool EnableGroupPanelMenu { get; set; } = true; }
	public class GridOptionsFilter { public bool AllowColumnMRUFilterList { get; set; } = true; public bool AllowMRUFilterList { get; set; } = true; public bool AllowFilterEditor { get; set; } = true; public DevExpress.XtraGrid.ColumnFilterMode FilterMode { get; set; } }
	public class GridOptionsNavigation { public bool UseTabKey { get; set; } = true; public bool EnterMoveNextColumn { get; set; } }
	public class GridOptionsDetail { public bool ShowDetailTabs { get; set; } = true; public bool EnableMasterViewMode { get; set; } = true; public bool SmartDetailExpand { get; set; } = true; public bool AllowZoomDetail { get; set; } = true; }
	public enum DetailMode { Classic, Embedded, Default }
	public class GridOptionsFind { public bool AllowFindPanel { get; set; } = true; }
	public enum FindMode { Default, Always }
	public class OptionsLayoutColumns { public bool AddNewColumns { get; set; } = true; public bool RemoveOldColumns { get; set; } = true; }
	public class OptionsLayoutGrid { public OptionsLayoutColumns Columns { get; } = new OptionsLayoutColumns(); public bool AddNewColumns { get => Columns.AddNewColumns; set => Columns.AddNewColumns = value; } }
	public class GridOptionsPrint { public bool PrintHeader { get; set; } = true; public bool PrintDetails { get; set; } public bool EnableAppearanceEvenRow { get; set; } }

	public class RowClickEventArgs : MouseEventArgs { public RowClickEventArgs(MouseEventArgs e, int h) : base(e.Button, e.Clicks, e.X, e.Y, e.Delta) { RowHandle = h; } public int RowHandle { get; } public bool Handled { get; set; } }
	public delegate void RowClickEventHandler(object sender, RowClickEventArgs e);
	public class RowCellClickEventArgs : MouseEventArgs { public RowCellClickEventArgs(MouseEventArgs e, int h, GridColumn c, object v) : base(e.Button, e.Clicks, e.X, e.Y, e.Delta) { RowHandle = h; Column = c; CellValue = v; } public int RowHandle { get; } public GridColumn Column { get; } public object CellValue { get; } public bool Handled { get; set; } }
	public delegate void RowCellClickEventHandler(object sender, RowCellClickEventArgs e);
	public class MasterRowEmptyEventArgs : EventArgs { public MasterRowEmptyEventArgs(int h, int rel) { RowHandle = h; RelationIndex = rel; } public int RowHandle { get; } public int RelationIndex { get; } public bool IsEmpty { get; set; } }
	public delegate void MasterRowEmptyEventHandler(object sender, MasterRowEmptyEventArgs e);

	/// <summary>A grid view: rows and columns in the GridControl's DataGridView.</summary>
	public class GridView : ColumnView
	{
		public GridView() { }
		public GridView(IContainer c) { c?.Add(this); }
		public GridView(GridControl g) { GridControl = g; }
		/// <summary>Takes the other view's settings.</summary>
		public void Assign(BaseView v, bool copyEvents) { if (v is GridView g) { RowHeight = g.RowHeight; FocusRectStyle = g.FocusRectStyle; } }
		public GridOptionsView OptionsView { get; } = new GridOptionsView();
		public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
		public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
		public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
		public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
		public GridOptionsFilter OptionsFilter { get; } = new GridOptionsFilter();
		public GridOptionsNavigation OptionsNavigation { get; } = new GridOptionsNavigation();
		public GridOptionsDetail OptionsDetail { get; } = new GridOptionsDetail();
		public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
		public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
		public DrawFocusRectStyle FocusRectStyle { get; set; }
		public GroupFooterShowMode GroupFooterShowMode { get; set; }
		public int RowHeight { get; set; } = -1;
		public event RowClickEventHandler RowClick;
		public event RowCellClickEventHandler RowCellClick;
		public event MasterRowEmptyEventHandler MasterRowEmpty;
		protected virtual bool IsAllowPixelScrollingAutoRowHeight => false;
		protected virtual bool AllowMasterDetail => OptionsDetail.EnableMasterViewMode;
		protected override bool ViewEditable => OptionsBehavior.Editable && !OptionsBehavior.ReadOnly;
		protected override bool AutoWidth => OptionsView.ColumnAutoWidth;
		protected override bool AllowSort(GridColumn c) => OptionsCustomization.AllowSort && base.AllowSort(c);
		protected override void RaiseRowClick(int h, GridColumn c, MouseEventArgs e)
		{
			RowCellClick?.Invoke(this, new RowCellClickEventArgs(e, h, c, GetRowCellValue(h, c)));
			RowClick?.Invoke(this, new RowClickEventArgs(e, h));
		}
		protected override void ApplyStyles()
		{
			var b = Box; if (b == null) return;
			b.RowHeadersVisible = OptionsView.ShowIndicator; b.ColumnHeadersVisible = OptionsView.ShowColumnHeaders;
			b.MultiSelect = OptionsSelection.MultiSelect;
			b.StandardTab = !OptionsNavigation.UseTabKey;
			if (RowHeight > 0) b.RowTemplate.Height = RowHeight;
			if (OptionsView.EnableAppearanceEvenRow && !Appearance.EvenRow.BackColor.IsEmpty) b.AlternatingRowsDefaultCellStyle.BackColor = Appearance.EvenRow.BackColor;
			if (!Appearance.Empty.BackColor.IsEmpty) b.BackgroundColor = Appearance.Empty.BackColor;
			if (!Appearance.FocusedRow.BackColor.IsEmpty) b.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor;
			if (!Appearance.FocusedRow.ForeColor.IsEmpty) b.DefaultCellStyle.SelectionForeColor = Appearance.FocusedRow.ForeColor;
			if (Appearance.Row.Options.UseFont) b.DefaultCellStyle.Font = Appearance.Row.Font;
			if (Appearance.HeaderPanel.Options.UseFont) b.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.Font;
			b.AutoSizeColumnsMode = OptionsView.ColumnAutoWidth ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
		}
		public new GridHitInfo CalcHitInfo(Point p) => CalcHitInfo(p.X, p.Y);
		protected override BaseHitInfo CalcHitInfoCore(Point p) => CalcHitInfo(p.X, p.Y);
		public GridHitInfo CalcHitInfo(int x, int y)
		{
			var hi = new GridHitInfo { HitPoint = new Point(x, y) };
			if (Box == null) return hi;
			var t = Box.HitTest(x, y);
			hi.RowHandle = t.RowIndex >= 0 ? t.RowIndex : GridControl.InvalidRowHandle;
			hi.Column = t.ColumnIndex >= 0 ? Box.Columns[t.ColumnIndex].Tag as GridColumn : null;
			hi.HitTest = t.Type == DataGridViewHitTestType.Cell ? GridHitTest.RowCell : t.Type == DataGridViewHitTestType.ColumnHeader ? GridHitTest.Column : t.Type == DataGridViewHitTestType.RowHeader ? GridHitTest.RowIndicator : t.Type == DataGridViewHitTestType.TopLeftHeader ? GridHitTest.ColumnPanel : GridHitTest.EmptyRow;
			return hi;
		}
		public GridViewInfo GetViewInfo() => new GridViewInfo(this);
		public void Print() => GridControl?.Print();
	}
}

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
	public enum GridHitTest { None, EmptyRow, Column, ColumnPanel, RowIndicator, RowCell, Row, GroupPanel, GroupPanelColumn, Footer, FilterPanel }
	public class GridHitInfo : BaseHitInfo
	{
		public int RowHandle { get; set; } = GridControl.InvalidRowHandle;
		public GridColumn Column { get; set; }
		public GridHitTest HitTest { get; set; }
		public bool InRow => HitTest == GridHitTest.RowCell || HitTest == GridHitTest.RowIndicator || HitTest == GridHitTest.Row;
		public bool InRowCell => HitTest == GridHitTest.RowCell;
		public bool InColumnPanel => HitTest == GridHitTest.Column || HitTest == GridHitTest.ColumnPanel;
		public bool InGroupPanel => HitTest == GridHitTest.GroupPanel;
		public bool InGroupColumn => HitTest == GridHitTest.GroupPanelColumn;
		public bool IsValid => HitTest != GridHitTest.None;
		public object View { get; set; }
	}
	public class GridCellInfo { public DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo ViewInfo { get; set; } }
	public class GridViewInfo { readonly GridView v; public GridViewInfo(GridView v) { this.v = v; } public GridColumnsInfo ColumnsInfo => new GridColumnsInfo(v); }
	public class GridColumnInfo { public HorzAlignment DefaultValueAlignment { get; set; } }
	public class GridColumnInfoArgs { public GridColumn Column { get; set; } public GridColumnInfo Info { get; } = new GridColumnInfo(); }
	/// <summary>Per column: values of numbers and dates align right, others left.</summary>
	public class GridColumnsInfo
	{
		readonly GridView v; internal GridColumnsInfo(GridView v) { this.v = v; }
		public GridColumnInfoArgs this[GridColumn c] { get { var t = Nullable.GetUnderlyingType(c.ColumnType) ?? c.ColumnType; var a = new GridColumnInfoArgs { Column = c }; a.Info.DefaultValueAlignment = t.IsPrimitive && t != typeof(bool) && t != typeof(char) || t == typeof(decimal) || t == typeof(DateTime) ? HorzAlignment.Far : HorzAlignment.Near; return a; } }
	}
}

namespace DevExpress.XtraGrid.Views.Layout
{
	public enum LayoutViewMode { SingleRecord, Row, Column }
	public enum LayoutCardArrangeRule { ShowWholeCards, AllowPartialCards }
	public enum ScrollBarOrientation { Default, Horizontal, Vertical }
	public class LayoutViewField : DevExpress.XtraLayout.LayoutControlItem { public LayoutViewColumn Column { get; set; } public int EditorPreferredWidth { get; set; } }
	public class LayoutViewCard : DevExpress.XtraLayout.LayoutControlGroup { public GroupElementLocation HeaderButtonsLocation { get; set; } }
	public class LayoutViewOptionsView { public LayoutViewMode ViewMode { get; set; } public LayoutCardArrangeRule CardArrangeRule { get; set; } public bool ShowHeaderPanel { get; set; } = true; public ShowFilterPanelMode ShowFilterPanelMode { get; set; } public bool AllowHotTrackFields { get; set; } = true; public DevExpress.XtraGrid.Views.Layout.CardsAlignment ContentAlignment { get; set; } }
	public enum CardsAlignment { Near, Center, Far }
	public class LayoutViewOptionsBehavior { public DefaultBoolean AllowAddRows { get; set; } public DefaultBoolean AllowDeleteRows { get; set; } public bool Editable { get; set; } = true; public bool ReadOnly { get; set; } public bool UseTabKey { get; set; } }
	public class LayoutViewOptionsMultiRecordMode { public ScrollBarOrientation MultiRowScrollBarOrientation { get; set; } }
	public class LayoutViewOptionsItemText { public int TextToControlDistance { get; set; } = 5; }
	public class LayoutViewOptionsCustomization { public bool AllowFilter { get; set; } = true; public bool AllowSort { get; set; } = true; public bool ShowSaveLoadLayoutButtons { get; set; } = true; }
	public class LayoutViewOptionsPrint { }
	public class LayoutViewOptionsSelection { public bool MultiSelect { get; set; } }
	/// <summary>A card view; the stand-in shows its visible fields as rows of the grid.</summary>
	public class LayoutView : ColumnView
	{
		public LayoutView() { }
		public LayoutView(IContainer c) { c?.Add(this); }
		public LayoutViewOptionsView OptionsView { get; } = new LayoutViewOptionsView();
		public LayoutViewOptionsBehavior OptionsBehavior { get; } = new LayoutViewOptionsBehavior();
		public LayoutViewOptionsMultiRecordMode OptionsMultiRecordMode { get; } = new LayoutViewOptionsMultiRecordMode();
		public LayoutViewOptionsItemText OptionsItemText { get; } = new LayoutViewOptionsItemText();
		public LayoutViewOptionsCustomization OptionsCustomization { get; } = new LayoutViewOptionsCustomization();
		public LayoutViewOptionsPrint OptionsPrint { get; } = new LayoutViewOptionsPrint();
		public LayoutViewOptionsSelection OptionsSelection { get; } = new LayoutViewOptionsSelection();
		public DevExpress.XtraGrid.Views.Grid.GridOptionsFind OptionsFind { get; } = new DevExpress.XtraGrid.Views.Grid.GridOptionsFind();
		public DevExpress.XtraGrid.Views.Grid.GridOptionsFilter OptionsFilter { get; } = new DevExpress.XtraGrid.Views.Grid.GridOptionsFilter();
		public LayoutViewCard TemplateCard { get; set; }
		public DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid OptionsLayout { get; } = new DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid();
		public LayoutView(GridControl g) { GridControl = g; }
		public Size CardMinSize { get; set; }
		public string CardCaptionFormat { get; set; }
		public DevExpress.XtraLayout.BaseLayoutItemCollection HiddenItems { get; } = new DevExpress.XtraLayout.BaseLayoutItemCollection();
		protected override bool ViewEditable => OptionsBehavior.Editable && !OptionsBehavior.ReadOnly;
		public event DevExpress.XtraGrid.Views.Layout.Events.LayoutViewCardCaptionImageEventHandler CustomCardCaptionImage;
		public event DevExpress.XtraGrid.Views.Layout.Events.LayoutViewCardStyleEventHandler CustomCardStyle;
		public event DevExpress.XtraGrid.Views.Layout.Events.LayoutViewFieldValueStyleEventHandler CustomFieldValueStyle;
		/// <summary>
		/// This is an empty body in this stub, so no card collapses, unlike DevExpress, where it
		/// collapses or expands the card of the given row.
		/// </summary>
		public void SetCardCollapsed(int h, bool collapsed) { }
		public void InvalidateCardCaption(int h) => RefreshRow(h);
		protected override BaseHitInfo CalcHitInfoCore(Point p) => CalcHitInfo(p);
		public new DevExpress.XtraGrid.Views.Layout.ViewInfo.LayoutViewHitInfo CalcHitInfo(Point p)
		{
			var hi = new DevExpress.XtraGrid.Views.Layout.ViewInfo.LayoutViewHitInfo { HitPoint = p };
			if (Box == null) return hi;
			var t = Box.HitTest(p.X, p.Y);
			hi.RowHandle = t.RowIndex >= 0 ? t.RowIndex : GridControl.InvalidRowHandle;
			hi.Column = t.ColumnIndex >= 0 ? Box.Columns[t.ColumnIndex].Tag as GridColumn : null;
			hi.InCardCaption = t.Type == DataGridViewHitTestType.RowHeader;
			return hi;
		}
	}
}
namespace DevExpress.XtraGrid.Views.Layout.ViewInfo
{
	public class LayoutViewHitInfo : BaseHitInfo { public LayoutViewHitInfo HitCard => this; public int RowHandle { get; set; } public GridColumn Column { get; set; } public bool InCardCaption { get; set; } public bool InCard => RowHandle >= 0; }
}
namespace DevExpress.XtraGrid.Views.Layout.Events
{
	public class LayoutViewCardCaptionImageEventArgs : EventArgs { public LayoutViewCardCaptionImageEventArgs(int h) { RowHandle = h; } public int RowHandle { get; } public Image Image { get; set; } }
	public delegate void LayoutViewCardCaptionImageEventHandler(object sender, LayoutViewCardCaptionImageEventArgs e);
	public class LayoutViewCardStyleEventArgs : EventArgs { public LayoutViewCardStyleEventArgs(int h) { RowHandle = h; } public int RowHandle { get; } public AppearanceObject Appearance { get; } = new AppearanceObject(); public DevExpress.Utils.Drawing.ObjectState State { get; set; } }
	public delegate void LayoutViewCardStyleEventHandler(object sender, LayoutViewCardStyleEventArgs e);
	public class LayoutViewFieldValueStyleEventArgs : EventArgs { public LayoutViewFieldValueStyleEventArgs(int h, GridColumn c) { RowHandle = h; Column = c; } public int RowHandle { get; } public GridColumn Column { get; } public AppearanceObject Appearance { get; } = new AppearanceObject(); }
	public delegate void LayoutViewFieldValueStyleEventHandler(object sender, LayoutViewFieldValueStyleEventArgs e);
}
namespace DevExpress.XtraGrid
{
	public enum ColumnFilterMode { Value, DisplayText }
}
namespace DevExpress.XtraGrid.Views.Base { public enum EditorShowMode { Default, MouseDown, MouseUp, Click } }
namespace DevExpress.XtraGrid.Blending { public class XtraGridBlending : Component { public XtraGridBlending() { } public XtraGridBlending(IContainer c) { c?.Add(this); } public GridControl GridControl { get; set; } public bool Enabled { get; set; } public Dictionary<string, int> AlphaStyles { get; } = new Dictionary<string, int>(); } }

namespace DevExpress.XtraTreeList.Nodes
{
	/// <summary>A node: one data row of the TreeList.</summary>
	public class TreeListNode
	{
		internal readonly TreeNode Node; internal readonly DevExpress.XtraTreeList.TreeList Tree;
		internal TreeListNode(DevExpress.XtraTreeList.TreeList t, TreeNode n, int id, object row) { Tree = t; Node = n; Id = id; Row = row; n.Tag = this; }
		public int Id { get; }
		internal object Row { get; }
		public TreeListNodes Nodes => new TreeListNodes(Node.Nodes);
		public TreeListNode PrevVisibleNode => Node.PrevVisibleNode?.Tag as TreeListNode;
		public TreeListNode NextVisibleNode => Node.NextVisibleNode?.Tag as TreeListNode;
		public TreeListNode FirstNode => Node.FirstNode?.Tag as TreeListNode;
		public bool Selected { get => Node.IsSelected; set { if (value) Node.TreeView.SelectedNode = Node; } }
		public TreeListNode ParentNode => Node.Parent?.Tag as TreeListNode;
		public bool Expanded { get => Node.IsExpanded; set { if (value) Node.Expand(); else Node.Collapse(); } }
		/// <summary>
		/// This is a plain flag in this stub and nothing reads it, so a node set to false still
		/// shows in the tree, unlike DevExpress, where hiding a TreeListNode removes it from
		/// display.
		/// </summary>
		public bool Visible { get; set; } = true;
		public bool HasChildren => Node.Nodes.Count > 0;
		public int Level => Node.Level;
		public object GetValue(object column) => Tree.GetValue(this, column);
		public object this[object column] { get => GetValue(column); set => SetValue(column, value); }
		public string GetDisplayText(object column) => Convert.ToString(GetValue(column));
		public void SetValue(object column, object value) => Tree.SetValue(this, column, value);
		public void ExpandAll() => Node.ExpandAll();
	}
	public class TreeListNodes : IEnumerable<TreeListNode>
	{
		readonly TreeNodeCollection c; internal TreeListNodes(TreeNodeCollection c) { this.c = c; }
		public int Count => c.Count;
		public TreeListNode this[int i] => (TreeListNode)c[i].Tag;
		public IEnumerator<TreeListNode> GetEnumerator() => c.Cast<TreeNode>().Select(n => (TreeListNode)n.Tag).GetEnumerator();
		IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
	}
}
namespace DevExpress.XtraTreeList.Columns
{
	public class TreeListColumn : Component
	{
		public string Name { get; set; } public string FieldName { get; set; } public string Caption { get; set; } public bool Visible { get; set; } public int VisibleIndex { get; set; } = -1; public int Width { get; set; } = 75; public int MinWidth { get; set; }
		public RepositoryItem ColumnEdit { get; set; } public FormatInfo Format { get; } = new FormatInfo(); public AppearanceObject AppearanceCell { get; } = new AppearanceObject(); 
		public DevExpress.XtraTreeList.Columns.TreeListOptionsColumn OptionsColumn { get; } = new DevExpress.XtraTreeList.Columns.TreeListOptionsColumn(); 
		public UnboundColumnType UnboundType { get; set; }
	}
	public class TreeListOptionsColumn { public bool AllowEdit { get; set; } = true; public bool AllowFocus { get; set; } = true; public bool ReadOnly { get; set; } public bool AllowSort { get; set; } = true; }
	public class TreeListColumnCollection : Collection<TreeListColumn>
	{
		public void AddRange(TreeListColumn[] c) { foreach (var x in c) Add(x); }
		public TreeListColumn this[string field] => this.FirstOrDefault(c => c.FieldName == field);
	}
}
namespace DevExpress.XtraTreeList
{
	using DevExpress.XtraTreeList.Columns;
	using DevExpress.XtraTreeList.Nodes;
	public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedRow, ShowForFocusedCell, ShowOnlyInEditor }
	public enum FilterMode { Default, Standard, Smart, Extended, Matches }
	public enum HitInfoType { None, Empty, Cell, Button, Column, RowIndicator, Row }
	public class NodeEventArgs : EventArgs { public NodeEventArgs(TreeListNode n) { Node = n; } public TreeListNode Node { get; } }
	public delegate void NodeEventHandler(object sender, NodeEventArgs e);
	public class CustomDrawNodeCellEventArgs : EventArgs
	{
		public CustomDrawNodeCellEventArgs(Graphics g, Rectangle r, TreeListNode n, TreeListColumn c, string text) { Graphics = g; Bounds = r; Node = n; Column = c; CellText = text; Cache = new DevExpress.Utils.Drawing.GraphicsCache(g); }
		public Graphics Graphics { get; } public DevExpress.Utils.Drawing.GraphicsCache Cache { get; } public Rectangle Bounds { get; } public TreeListNode Node { get; } public TreeListColumn Column { get; } public string CellText { get; set; } public object CellValue => Node.GetValue(Column); public AppearanceObject Appearance { get; } = new AppearanceObject(); public bool Handled { get; set; }
	}
	public delegate void CustomDrawNodeCellEventHandler(object sender, CustomDrawNodeCellEventArgs e);
	public class TreeListHitInfo { public TreeListNode Node { get; set; } public TreeListColumn Column { get; set; } public HitInfoType HitInfoType { get; set; } }
	public class TreeListOptionsBehavior { public bool Editable { get; set; } = true; public bool ReadOnly { get; set; } public bool AllowCopyToClipboard { get; set; } = true; public bool AllowQuickHideColumns { get; set; } = true; public bool ExpandNodeOnDrag { get; set; } = true; public bool ExpandNodesOnIncrementalSearch { get; set; } public bool ResizeNodes { get; set; } = true; }
	public class TreeListOptionsView { public bool ShowIndicator { get; set; } = true; public bool ShowHorzLines { get; set; } = true; public bool ShowVertLines { get; set; } = true; public bool ShowFocusedFrame { get; set; } = true; public bool EnableAppearanceEvenRow { get; set; } public DevExpress.XtraTreeList.TreeListFocusRectStyle FocusRectStyle { get; set; } }
	public enum TreeListFocusRectStyle { Default, None, Cell, Row, RowFocus, RowFullFocus }
	public class TreeListOptionsFilter { public bool AllowColumnMRUFilterList { get; set; } = true; public bool AllowFilterEditor { get; set; } = true; public bool AllowMRUFilterList { get; set; } = true; public FilterMode FilterMode { get; set; } }
	public class TreeListOptionsSelection { public bool EnableAppearanceFocusedCell { get; set; } = true; }
	public class TreeListOptionsMenu { public bool EnableColumnMenu { get; set; } = true; public bool EnableFooterMenu { get; set; } = true; public bool ShowAutoFilterRowItem { get; set; } = true; }
	public class TreeListOptionsCustomization { public bool AllowSort { get; set; } = true; }
	public class TreeListOptionsFind { }

	/// <summary>A tree of the DataSource's rows (KeyFieldName/ParentFieldName) in a TreeView; node text from the visible columns.</summary>
	public class TreeList : Control, ISupportInitialize
	{
		readonly TreeView tv = new TreeView { Dock = DockStyle.Fill, HideSelection = false, FullRowSelect = true, DrawMode = TreeViewDrawMode.OwnerDrawText };
		object ds; readonly List<TreeListNode> all = new List<TreeListNode>();
		public TreeList()
		{
			Controls.Add(tv);
			tv.AfterSelect += (s, e) => { var n = e.Node?.Tag as TreeListNode; AfterFocusNode?.Invoke(this, new NodeEventArgs(n)); };
			tv.NodeMouseClick += (s, e) => OnMouseClick(new MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, 0));
			tv.MouseDown += (s, e) => OnMouseDown(e);
			tv.MouseUp += (s, e) => OnMouseUp(e);
			tv.DoubleClick += (s, e) => OnDoubleClick(e);
			tv.Click += (s, e) => OnClick(e);
			tv.KeyDown += (s, e) => OnKeyDown(e);
			tv.DrawNode += DrawNode;
		}
		TreeListNode prev;
		public TreeListColumnCollection Columns { get; } = new TreeListColumnCollection();
		public Appearances Appearance { get; } = new Appearances();
		public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
		public TreeListOptionsView OptionsView { get; } = new TreeListOptionsView();
		public TreeListOptionsFilter OptionsFilter { get; } = new TreeListOptionsFilter();
		public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
		public TreeListOptionsMenu OptionsMenu { get; } = new TreeListOptionsMenu();
		public TreeListOptionsCustomization OptionsCustomization { get; } = new TreeListOptionsCustomization();
		public TreeListOptionsFind OptionsFind { get; } = new TreeListOptionsFind();
		public DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid OptionsLayout { get; } = new DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid();
		public ShowButtonModeEnum ShowButtonMode { get; set; }
		public LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new LookAndFeel.UserLookAndFeel();
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public string KeyFieldName { get; set; } = "ID";
		public string ParentFieldName { get; set; } = "ParentID";
		/// <summary>
		/// Nothing in this stub reads RootValue, unlike DevExpress, where a row whose parent field
		/// equals RootValue becomes a root node. Here RefreshDataSource makes a row a root whenever
		/// its parent key matches no row's key.
		/// </summary>
		public object RootValue { get; set; } = 0;
		public object DataSource { get => ds; set { ds = value; RefreshDataSource(); } }
		public TreeListNodes Nodes => new TreeListNodes(tv.Nodes);
		public TreeListNode FocusedNode { get => tv.SelectedNode?.Tag as TreeListNode; set => tv.SelectedNode = value?.Node; }
		public TreeListColumn FocusedColumn { get; set; }
		public event NodeEventHandler AfterFocusNode;
		public event CustomDrawNodeCellEventHandler CustomDrawNodeCell;
		public void BeginInit() { }
		public void EndInit() => RefreshDataSource();
		/// <summary>
		/// This is an empty body in this stub, unlike DevExpress, where ForceInitialize finishes
		/// initialization and builds the nodes at once. Here nodes are built only by the DataSource
		/// setter, EndInit or RefreshDataSource.
		/// </summary>
		public void ForceInitialize() { }
		/// <summary>Builds the nodes from the rows: a row whose parent key is found hangs under that row.</summary>
		public void RefreshDataSource()
		{
			tv.BeginUpdate(); tv.Nodes.Clear(); all.Clear();
			var list = ds == null ? null : DataHelper.List(ds);
			if (list != null)
			{
				var byKey = new Dictionary<string, TreeListNode>();
				int i = 0;
				foreach (var row in list) { var n = new TreeListNode(this, new TreeNode(), i++, row); all.Add(n); var k = Convert.ToString(Field(row, KeyFieldName)); if (k != null && !byKey.ContainsKey(k)) byKey[k] = n; }
				foreach (var n in all)
				{
					n.Node.Text = NodeText(n);
					var p = Convert.ToString(Field(n.Row, ParentFieldName));
					if (p != null && byKey.TryGetValue(p, out var parent) && parent != n) parent.Node.Nodes.Add(n.Node); else tv.Nodes.Add(n.Node);
				}
			}
			tv.EndUpdate();
		}
		static object Field(object row, string f) => string.IsNullOrEmpty(f) ? null : TypeDescriptor.GetProperties(row)[f]?.GetValue(row);
		IEnumerable<TreeListColumn> Shown => Columns.Where(c => c.Visible || c.VisibleIndex >= 0).OrderBy(c => c.VisibleIndex);
		string NodeText(TreeListNode n) => string.Join("  ", Shown.Select(c => Convert.ToString(GetValue(n, c))).Where(s => s.Length > 0));
		internal object GetValue(TreeListNode n, object column) => Field(n.Row, column is TreeListColumn c ? c.FieldName : Convert.ToString(column));
		internal void SetValue(TreeListNode n, object column, object value) { var p = TypeDescriptor.GetProperties(n.Row)[column is TreeListColumn c ? c.FieldName : Convert.ToString(column)]; p?.SetValue(n.Row, value); n.Node.Text = NodeText(n); }
		public TreeListNode FindNodeByID(int id) => all.FirstOrDefault(n => n.Id == id);
		public void SetFocusedNode(TreeListNode n) => FocusedNode = n;
		public void ExpandAll() => tv.ExpandAll();
		public void CollapseAll() => tv.CollapseAll();
		/// <summary>
		/// The column of the result is always the first shown column, whatever the point, unlike
		/// DevExpress, which reports the column under the point. Only a plus/minus hit is told
		/// apart from a hit on the node.
		/// </summary>
		public TreeListHitInfo CalcHitInfo(Point p)
		{
			var h = tv.HitTest(p); var n = h.Node?.Tag as TreeListNode;
			return new TreeListHitInfo { Node = n, Column = Shown.FirstOrDefault(), HitInfoType = n == null ? HitInfoType.Empty : h.Location == TreeViewHitTestLocations.PlusMinus ? HitInfoType.Button : HitInfoType.Cell };
		}
		void DrawNode(object s, DrawTreeNodeEventArgs e)
		{
			var n = e.Node.Tag as TreeListNode;
			// The event is raised once per node with the first shown column and the whole joined
			// node text, unlike DevExpress, which raises CustomDrawNodeCell once for each cell of
			// each column.
			if (CustomDrawNodeCell != null && n != null)
			{
				var a = new CustomDrawNodeCellEventArgs(e.Graphics, e.Bounds, n, Shown.FirstOrDefault(), e.Node.Text);
				CustomDrawNodeCell(this, a);
				if (a.Handled) return;
			}
			e.DrawDefault = true;
		}
	}
}
