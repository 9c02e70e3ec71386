// Stands in for DevExpress WinForms XtraBars (bars, backstage, gallery, docking), XtraTab and XtraNavBar on WinForms controls.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors;

namespace DevExpress.XtraTab
{
	public enum TabHeaderLocation { Top, Bottom, Left, Right }
	public class TabPageChangedEventArgs : EventArgs { public TabPageChangedEventArgs(XtraTabPage prev, XtraTabPage page) { PrevPage = prev; Page = page; } public XtraTabPage PrevPage { get; } public XtraTabPage Page { get; } }
	public delegate void TabPageChangedEventHandler(object sender, TabPageChangedEventArgs e);
	public class TabPageChangingEventArgs : TabPageChangedEventArgs { public TabPageChangingEventArgs(XtraTabPage prev, XtraTabPage page) : base(prev, page) { } public bool Cancel { get; set; } }
	public delegate void TabPageChangingEventHandler(object sender, TabPageChangingEventArgs e);
	public class TabPageEventArgs : EventArgs { public TabPageEventArgs(XtraTabPage p) { Page = p; } public XtraTabPage Page { get; } }
	public delegate void TabPageEventHandler(object sender, TabPageEventArgs e);
	public class XtraTabPage : Panel
	{
		bool pageVisible = true, pageEnabled = true;
		public XtraTabPage() { Dock = DockStyle.Fill; }
		internal XtraTabControl Owner;
		public override string Text { get => base.Text; set { base.Text = value; Owner?.Header(); } }
		public bool PageVisible { get => pageVisible; set { pageVisible = value; Owner?.PageVisibilityChanged(this); } }
		public bool PageEnabled { get => pageEnabled; set { pageEnabled = value; Owner?.Header(); } }
		public Image Image { get => ImageOptions.Image; set { ImageOptions.Image = value; Owner?.Header(); } }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public Appearances Appearance { get; } = new Appearances();
		public SuperToolTip SuperTip { get; set; }
		public XtraTabControl TabControl => Owner;
	}
	public class XtraTabPageCollection : Collection<XtraTabPage>
	{
		readonly XtraTabControl owner; internal XtraTabPageCollection(XtraTabControl o) { owner = o; }
		public void AddRange(XtraTabPage[] pages) { foreach (var p in pages) Add(p); }
		public XtraTabPage Add(string text) { var p = new XtraTabPage { Text = text }; Add(p); return p; }
		protected override void InsertItem(int i, XtraTabPage p) { base.InsertItem(i, p); owner.Attach(p); }
		protected override void RemoveItem(int i) { var p = this[i]; base.RemoveItem(i); owner.Detach(p); }
		protected override void ClearItems() { foreach (var p in this.ToList()) owner.Detach(p); base.ClearItems(); }
	}
	/// <summary>Pages with a header strip of buttons; only the selected page is shown.</summary>
	public class XtraTabControl : Control, ISupportInitialize
	{
		readonly FlowLayoutPanel strip = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true, WrapContents = true, Padding = Padding.Empty };
		readonly Panel body = new Panel { Dock = DockStyle.Fill };
		XtraTabPage selected; DefaultBoolean showHeader = DefaultBoolean.Default; TabHeaderLocation loc;
		public XtraTabControl() { TabPages = new XtraTabPageCollection(this); Controls.Add(body); Controls.Add(strip); Size = new Size(300, 200); }
		public XtraTabPageCollection TabPages { get; }
		public Appearances AppearancePage { get; } = new Appearances();
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public string PaintStyleName { get; set; }
		public object Images { get; set; }
		public TabHeaderLocation HeaderLocation { get => loc; set { loc = value; strip.Dock = value == TabHeaderLocation.Bottom ? DockStyle.Bottom : value == TabHeaderLocation.Left ? DockStyle.Left : value == TabHeaderLocation.Right ? DockStyle.Right : DockStyle.Top; strip.FlowDirection = value == TabHeaderLocation.Left || value == TabHeaderLocation.Right ? FlowDirection.TopDown : FlowDirection.LeftToRight; } }
		public virtual DefaultBoolean ShowTabHeader { get => showHeader; set { showHeader = value; strip.Visible = value != DefaultBoolean.False; } }
		public event TabPageChangedEventHandler SelectedPageChanged;
		public event TabPageChangingEventHandler SelectedPageChanging;
		public event TabPageEventHandler Selected;
		public XtraTabPage SelectedTabPage { get => selected; set => Select(value); }
		void Select(XtraTabPage p)
		{
			if (p == selected || (p != null && !TabPages.Contains(p))) return;
			var ch = new TabPageChangingEventArgs(selected, p); SelectedPageChanging?.Invoke(this, ch); if (ch.Cancel) return;
			var prev = selected; selected = p;
			foreach (var x in TabPages) x.Visible = x == p;
			Header();
			OnSelectedPageChanged(this, new ViewInfo.ViewInfoTabPageChangedEventArgs(prev, p));
			if (p != null) Selected?.Invoke(this, new TabPageEventArgs(p));
		}
		protected virtual void OnSelectedPageChanged(object sender, ViewInfo.ViewInfoTabPageChangedEventArgs e) => SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(e.PrevPage, e.Page));
		internal void Attach(XtraTabPage p) { p.Owner = this; p.Visible = false; body.Controls.Add(p); if (selected == null && p.PageVisible) Select(p); Header(); }
		internal void Detach(XtraTabPage p) { body.Controls.Remove(p); p.Owner = null; if (selected == p) { selected = null; Select(TabPages.FirstOrDefault(x => x != p && x.PageVisible)); } Header(); }
		internal void PageVisibilityChanged(XtraTabPage p) { if (!p.PageVisible && selected == p) Select(TabPages.FirstOrDefault(x => x.PageVisible && x != p)); else if (selected == null && p.PageVisible) Select(p); Header(); }
		/// <summary>
		/// Headers are button-style radio buttons, cleared and rebuilt on every change, not painted
		/// tabs as in DevExpress. The Images property and each page's SuperTip are never used here.
		/// </summary>
		internal void Header()
		{
			strip.SuspendLayout(); strip.Controls.Clear();
			foreach (var p in TabPages.Where(x => x.PageVisible))
			{
				var page = p;
				var b = new RadioButton { Appearance = System.Windows.Forms.Appearance.Button, Text = p.Text, Image = p.Image, TextImageRelation = TextImageRelation.ImageBeforeText, AutoSize = true, Checked = p == selected, Enabled = p.PageEnabled, Margin = new Padding(0), TabStop = false };
				if (p == selected) b.Font = new Font(Font, FontStyle.Bold);
				b.Click += (s, e) => Select(page);
				strip.Controls.Add(b);
			}
			strip.ResumeLayout();
		}
		public void BeginInit() { }
		public void EndInit() => Header();
	}
	public enum ClosePageButtonShowMode { Default }
}
namespace DevExpress.XtraTab.ViewInfo
{
	public class ViewInfoTabPageChangedEventArgs : TabPageChangedEventArgs { public ViewInfoTabPageChangedEventArgs(XtraTabPage prev, XtraTabPage page) : base(prev, page) { } }
}

namespace DevExpress.XtraNavBar
{
	public enum NavBarGroupStyle { Default, SmallIconsText, ControlContainer, SmallImagesText = SmallIconsText }
	public enum NavBarViewKind { Default, SideBar, NavigationPane }
	[Flags] public enum NavBarDragDrop { None = 0, AllowDrag = 1, AllowDrop = 2, AllowOuterDrop = 4, Default = 8 }
	public class NavBarLinkEventArgs : EventArgs { public NavBarLinkEventArgs(NavBarItemLink l) { Link = l; } public NavBarItemLink Link { get; } }
	public delegate void NavBarLinkEventHandler(object sender, NavBarLinkEventArgs e);
	public class NavElement : Component
	{
		string caption;
		internal NavBarControl Nav;
		public string Name { get; set; }
		public string Caption { get => caption; set { caption = value; Nav?.Rebuild(); } }
		public string Hint { get; set; }
		public bool Visible { get => visible; set { visible = value; Nav?.Rebuild(); } }
		bool visible = true;
		public bool Enabled { get; set; } = true;
		public Image LargeImage { get; set; }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public SuperToolTip SuperTip { get; set; }
		public Appearances Appearance { get; } = new Appearances();
	}
	public class NavBarItem : NavElement
	{
		public NavBarItem() { }
		public NavBarItem(string caption) { Caption = caption; }
		public event NavBarLinkEventHandler LinkClicked;
		internal void RaiseClicked(NavBarItemLink l) => LinkClicked?.Invoke(this, new NavBarLinkEventArgs(l));
		/// <summary>
		/// Made with no group, and never filled when the item is added to a group's ItemLinks, so
		/// it stays empty unless filled directly. In DevExpress it lists the item's links in every
		/// group.
		/// </summary>
		public NavBarItemLinkCollection Links { get; } = new NavBarItemLinkCollection(null);
	}
	public class NavBarItemLink
	{
		public NavBarItemLink(NavBarItem item) { Item = item; }
		public NavBarItem Item { get; }
		public NavBarGroup Group { get; internal set; }
		public string Caption => Item.Caption;
		public bool Visible { get => Item.Visible; set => Item.Visible = value; }
		public bool Enabled { get => Item.Enabled; set => Item.Enabled = value; }
		public void PerformClick() { Item.RaiseClicked(this); Group?.Nav?.RaiseLinkClicked(this); }
	}
	public class NavBarItemLinkCollection : Collection<NavBarItemLink>
	{
		readonly NavBarGroup g; internal NavBarItemLinkCollection(NavBarGroup g) { this.g = g; }
		public NavBarItemLink Add(NavBarItem i) { var l = new NavBarItemLink(i); Add(l); return l; }
		public void AddRange(NavBarItemLink[] links) { foreach (var l in links) Add(l); }
		protected override void InsertItem(int i, NavBarItemLink l) { l.Group = g; base.InsertItem(i, l); g?.Nav?.Rebuild(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); g?.Nav?.Rebuild(); }
		protected override void ClearItems() { base.ClearItems(); g?.Nav?.Rebuild(); }
	}
	public class NavBarGroup : NavElement
	{
		bool expanded = true;
		public NavBarGroup() { ItemLinks = new NavBarItemLinkCollection(this); }
		public NavBarGroup(string caption) : this() { Caption = caption; }
		public NavBarItemLinkCollection ItemLinks { get; }
		public bool Expanded { get => expanded; set { expanded = value; Nav?.Rebuild(); } }
		public NavBarGroupStyle GroupStyle { get; set; }
		public NavBarItemLink AddItem() { var i = new NavBarItem(); return ItemLinks.Add(i); }
		public List<NavBarItemLink> VisibleItemLinks => ItemLinks.Where(l => l.Visible).ToList();
	}
	public class NavElementCollection<T> : Collection<T> where T : NavElement
	{
		readonly NavBarControl nav; internal NavElementCollection(NavBarControl n) { nav = n; }
		public void AddRange(T[] items) { foreach (var x in items) Add(x); }
		public T this[string name] => this.FirstOrDefault(x => x.Name == name || x.Caption == name);
		protected override void InsertItem(int i, T x) { x.Nav = nav; base.InsertItem(i, x); nav.Rebuild(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); nav.Rebuild(); }
		protected override void ClearItems() { base.ClearItems(); nav.Rebuild(); }
	}
	public class NavPaneOptions { public int ExpandedWidth { get; set; } = 200; public bool ShowOverflowPanel { get; set; } = true; public bool ShowOverflowButton { get; set; } = true; public bool ShowExpandButton { get; set; } = true; }
	public enum NavPaneState { Expanded, Collapsed }
	public class NavBarViewInfoRegistrator { }
	/// <summary>Groups (headers) with item links below them, in a scrolling panel; a click on a link raises LinkClicked.</summary>
	public class NavBarControl : ScrollableControl, ISupportInitialize
	{
		readonly FlowLayoutPanel panel = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, WrapContents = false, AutoScroll = true };
		int init;
		public NavBarControl() { Groups = new NavElementCollection<NavBarGroup>(this); Items = new NavElementCollection<NavBarItem>(this); Controls.Add(panel); panel.Resize += (s, e) => { foreach (Control c in panel.Controls) c.Width = panel.ClientSize.Width - 6; }; }
		protected void Initialize() { }
		public NavElementCollection<NavBarGroup> Groups { get; }
		public NavElementCollection<NavBarItem> Items { get; }
		public Appearances Appearance { get; } = new Appearances();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public NavPaneOptions OptionsNavPane { get; } = new NavPaneOptions();
		public NavBarViewInfoRegistrator View { get; set; }
		public NavBarViewKind PaintStyleKind { get; set; }
		public NavBarDragDrop DragDropFlags { get; set; }
		public bool ExplorerBarShowGroupButtons { get; set; } = true;
		public XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public NavBarGroup ActiveGroup { get => active ?? Groups.FirstOrDefault(); set { active = value; Rebuild(); } }
		NavBarGroup active;
		public NavBarItemLink SelectedLink { get; set; }
		public event NavBarLinkEventHandler LinkClicked;
		internal void RaiseLinkClicked(NavBarItemLink l) { SelectedLink = l; LinkClicked?.Invoke(this, new NavBarLinkEventArgs(l)); }
		public void BeginInit() => init++;
		public void EndInit() { init = 0; Rebuild(); }
		/// <summary>
		/// Groups and links become flat buttons. Hint, SuperTip, GroupStyle, PaintStyleKind,
		/// DragDropFlags and OptionsNavPane have no effect in this stub, while DevExpress uses them
		/// for tips, group content, painting and dragging.
		/// </summary>
		internal void Rebuild()
		{
			if (init > 0 || panel == null) return;
			panel.SuspendLayout(); panel.Controls.Clear();
			int w = Math.Max(50, panel.ClientSize.Width - 6);
			foreach (var g in Groups.Where(x => x.Visible))
			{
				var grp = g;
				var h = new Button { Text = g.Caption, Image = g.LargeImage, TextImageRelation = TextImageRelation.ImageBeforeText, TextAlign = ContentAlignment.MiddleLeft, ImageAlign = ContentAlignment.MiddleLeft, Width = w, Height = 26, Font = new Font(Font, FontStyle.Bold), FlatStyle = FlatStyle.Flat, TabStop = false };
				h.Click += (s, e) => { grp.Expanded = !grp.Expanded; active = grp; };
				panel.Controls.Add(h);
				if (!g.Expanded) continue;
				foreach (var l in g.ItemLinks.Where(x => x.Visible))
				{
					var link = l;
					var b = new Button { Text = l.Caption, Image = l.Item.LargeImage, TextImageRelation = TextImageRelation.ImageBeforeText, TextAlign = ContentAlignment.MiddleLeft, ImageAlign = ContentAlignment.MiddleLeft, Width = w, Height = 24, Enabled = l.Enabled, FlatStyle = FlatStyle.Flat };
					b.FlatAppearance.BorderSize = 0;
					b.Click += (s, e) => link.PerformClick();
					panel.Controls.Add(b);
				}
			}
			panel.ResumeLayout();
		}
	}
}
namespace DevExpress.XtraNavBar.ViewInfo
{
	public class SkinExplorerBarViewInfoRegistrator : DevExpress.XtraNavBar.NavBarViewInfoRegistrator { }
}

namespace DevExpress.XtraBars
{
	public enum BarDockStyle { None, Left, Top, Right, Bottom }
	public enum BarItemVisibility { Always, Never }
	public enum CheckBoxVisibility { None, BeforeText, AfterText }
	public enum BarItemPaintStyle { Standard, Caption }
	public class ItemClickEventArgs : EventArgs { public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; } public BarItem Item { get; } public BarItemLink Link { get; } }
	public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);
	public class BarItemLink { public BarItemLink(BarItem i) { Item = i; } public BarItem Item { get; } }
	public class LinkPersistInfo { public LinkPersistInfo(BarItem item) { Item = item; } public BarItem Item { get; } }
	[Flags] public enum BarLinkUserDefines { None = 0, PaintStyle = 1, Width = 2, KeyTip = 4 }
	public class LinksInfo : Collection<LinkPersistInfo> { public void AddRange(LinkPersistInfo[] l) { foreach (var x in l) Add(x); } }
	/// <summary>A command; shown as a tool strip button, its click raises ItemClick.</summary>
	public class BarItem : Component
	{
		string caption;
		public string Name { get; set; }
		public int Id { get; set; }
		public string Caption { get => caption ?? DefaultCaption; set => caption = value; }
		protected virtual string DefaultCaption => Name;
		public string Hint { get; set; }
		public bool Enabled { get; set; } = true;
		public BarItemVisibility Visibility { get; set; }
		public Image Glyph { get => ImageOptions.Image; set => ImageOptions.Image = value; }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public SuperToolTip SuperTip { get; set; }
		public BarItemPaintStyle PaintStyle { get; set; }
		public CheckBoxVisibility CheckBoxVisibility { get; set; }
		public BarManager Manager { get; internal set; }
		public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
		public event ItemClickEventHandler ItemClick;
		public void PerformClick() { var e = new ItemClickEventArgs(this, new BarItemLink(this)); ItemClick?.Invoke(this, e); Manager?.RaiseItemClick(e); }
	}
	public class BarOptions { public bool AllowQuickCustomization { get; set; } = true; public bool DisableClose { get; set; } public bool DisableCustomization { get; set; } public bool UseWholeRow { get; set; } }
	public class Bar : Component
	{
		public Bar() { }
		public Bar(BarManager m) { m?.Bars.Add(this); }
		public string Text { get; set; }
		public int DockCol { get; set; }
		public int DockRow { get; set; }
		public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
		public Control Control { get; set; }
		public BarOptions OptionsBar { get; } = new BarOptions();
		public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
		public StandaloneBarDockControl StandaloneBarDockControl { get; set; }
		public bool Visible { get; set; } = true;
		public BarManager Manager { get; internal set; }
	}
	public class BarDockControl : Panel { public BarManager Manager { get; set; } }
	public class StandaloneBarDockControl : BarDockControl { public StandaloneBarDockControl() { Size = new Size(200, 26); } }
	public class BarAndDockingController : Component { public BarAndDockingController() { } public BarAndDockingController(IContainer c) { c?.Add(this); } public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(); }
	public class BarItems : Collection<BarItem> { readonly BarManager m; internal BarItems(BarManager m) { this.m = m; } public void AddRange(BarItem[] items) { foreach (var i in items) Add(i); } protected override void InsertItem(int i, BarItem x) { x.Manager = m; base.InsertItem(i, x); } }
	public class BarsCollection : Collection<Bar> { readonly BarManager m; internal BarsCollection(BarManager m) { this.m = m; } public void AddRange(Bar[] bars) { foreach (var b in bars) Add(b); } protected override void InsertItem(int i, Bar b) { b.Manager = m; base.InsertItem(i, b); } }
	/// <summary>Puts its bars as ToolStrips into the top dock control (or a bar's standalone dock control) when the form shows.</summary>
	public class BarManager : Component, ISupportInitialize
	{
		Control form;
		public BarManager() { Bars = new BarsCollection(this); Items = new BarItems(this); }
		public BarManager(IContainer c) : this() { c?.Add(this); }
		public BarsCollection Bars { get; }
		public BarItems Items { get; }
		public Collection<BarDockControl> DockControls { get; } = new Collection<BarDockControl>();
		public XtraEditors.Repository.RepositoryItemCollection RepositoryItems { get; } = new XtraEditors.Repository.RepositoryItemCollection();
		public Control Form { get => form; set { form = value; if (value != null) value.HandleCreated += (s, e) => Build(); } }
		public int MaxItemId { get; set; }
		public bool AllowCustomization { get; set; } = true;
		public bool AllowMoveBarOnToolbar { get; set; } = true;
		public bool AllowQuickCustomization { get; set; } = true;
		public object Images { get; set; }
		public ToolTipController ToolTipController { get; set; }
		public event ItemClickEventHandler ItemClick;
		internal void RaiseItemClick(ItemClickEventArgs e) => ItemClick?.Invoke(this, e);
		public void BeginInit() { }
		public void EndInit() { }
		bool built;
		/// <summary>
		/// Runs once, on the first HandleCreated of Form. Bars, items or links added later, and
		/// later changes to an item's Caption, Enabled or Glyph, never reach the tool strips.
		/// DevExpress keeps links in step with their items.
		/// </summary>
		void Build()
		{
			if (built) return; built = true;
			foreach (var b in Bars.Where(x => x.Visible).OrderByDescending(x => x.DockRow).ThenByDescending(x => x.DockCol))
			{
				// Every visible bar goes to its standalone dock control, else the first top dock
				// control, else the form, and is docked at the top whatever its DockStyle says.
				// DevExpress places Left, Right, Bottom and floating bars by their DockStyle.
				var host = (Control)b.StandaloneBarDockControl ?? DockControls.FirstOrDefault(d => d.Dock == DockStyle.Top) ?? form;
				var ts = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, Text = b.Text };
				foreach (var l in b.LinksPersistInfo) AddItem(ts.Items, l);
				host.Controls.Add(ts);
				if (host is BarDockControl dc) dc.Height = dc.Controls.Cast<Control>().Sum(c => c.Height);
			}
		}
		static void AddItem(ToolStripItemCollection items, LinkPersistInfo l)
		{
			var it = l.Item; if (it == null || it.Visibility == BarItemVisibility.Never) return;
			if (it.LinksPersistInfo.Count > 0) { var dd = new ToolStripDropDownButton(it.Caption, it.Glyph) { ToolTipText = it.Hint }; foreach (var s in it.LinksPersistInfo) AddItem(dd.DropDownItems, s); items.Add(dd); return; }
			var b = new ToolStripButton(it.Caption, it.Glyph) { Enabled = it.Enabled, ToolTipText = it.Hint ?? it.Caption, DisplayStyle = it.Glyph != null ? ToolStripItemDisplayStyle.Image : ToolStripItemDisplayStyle.Text };
			b.Click += (s, e) => it.PerformClick();
			items.Add(b);
		}
	}
}

namespace DevExpress.XtraBars.Docking
{
	public enum DockingStyle { Float, Top, Bottom, Left, Right, Fill }
	public class ControlContainer : Panel { }
	public class DockPanelOptions { public bool AllowDockBottom { get; set; } = true; public bool AllowDockTop { get; set; } = true; public bool AllowDockRight { get; set; } = true; public bool ShowCloseButton { get; set; } = true; public bool ShowMaximizeButton { get; set; } = true; public bool AllowFloating { get; set; } = true; public bool AllowDockFill { get; set; } = true; public bool FloatOnDblClick { get; set; } = true; }
	/// <summary>A docked panel with a caption; its ControlContainer holds the content.</summary>
	public class DockPanel : Panel, ISupportInitialize
	{
		DockingStyle dock;
		/// <summary>
		/// No caption bar or close and maximize buttons are created, and Options is only stored. In
		/// DevExpress the panel draws a caption with these buttons.
		/// </summary>
		public DockPanel() { Controls.Add(ControlContainer); ControlContainer.Dock = DockStyle.Fill; }
		public ControlContainer ControlContainer { get; } = new ControlContainer();
		public Guid ID { get; set; }
		/// <summary>
		/// Float maps to DockStyle.None, so the panel stays inside its parent. In DevExpress a
		/// floating panel moves to its own window.
		/// </summary>
		public new DockingStyle Dock { get => dock; set { dock = value; base.Dock = value == DockingStyle.Top ? DockStyle.Top : value == DockingStyle.Bottom ? DockStyle.Bottom : value == DockingStyle.Left ? DockStyle.Left : value == DockingStyle.Right ? DockStyle.Right : value == DockingStyle.Fill ? DockStyle.Fill : DockStyle.None; } }
		public Size OriginalSize { get; set; }
		public DockPanelOptions Options { get; } = new DockPanelOptions();
		/// <summary>
		/// AutoHide counts as visible, so the panel stays fully shown. In DevExpress it collapses
		/// to a tab at the container's edge.
		/// </summary>
		public DockVisibility Visibility { get => Visible ? DockVisibility.Visible : DockVisibility.Hidden; set => Visible = value != DockVisibility.Hidden; }
		public Image Image { get; set; }
		public void BeginInit() { }
		public void EndInit() { }
	}
	public class DockPanelCollection : Collection<DockPanel> { public void AddRange(DockPanel[] p) { foreach (var x in p) Add(x); } }
	public enum DockVisibility { Visible, Hidden, AutoHide }
	public class DockManager : Component, ISupportInitialize
	{
		public DockManager() { }
		public DockManager(IContainer c) { c?.Add(this); }
		/// <summary>
		/// Form and RootPanels are only stored, and this stub docks nothing itself. A DockPanel
		/// appears only where it was added to a parent's Controls, while DevExpress places root
		/// panels on the form.
		/// </summary>
		public ContainerControl Form { get; set; }
		public DockPanelCollection RootPanels { get; } = new DockPanelCollection();
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public void BeginInit() { }
		public void EndInit() { }
	}
}

namespace DevExpress.XtraBars.Ribbon
{
	public enum RibbonControlColorScheme { Default, Yellow, Blue, Green, Orange, Red }
	public class BackstageViewItemEventArgs : EventArgs { public BackstageViewItemEventArgs(BackstageViewItemBase i) { Item = i; } public BackstageViewItemBase Item { get; } }
	public delegate void BackstageViewItemEventHandler(object sender, BackstageViewItemEventArgs e);
	public class BackstageViewItemBase : Component
	{
		internal BackstageViewControl Owner;
		string caption;
		public string Name { get; set; }
		public string Caption { get => caption; set { caption = value; Owner?.Relayout(); } }
		public bool Visible { get => visible; set { visible = value; Owner?.Relayout(); } }
		bool visible = true;
		public bool Enabled { get; set; } = true;
		public Image Glyph { get => ImageOptions.Image; set { ImageOptions.Image = value; Owner?.Relayout(); } }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public ImageOptions CaptionImageOptions => ImageOptions;
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public AppearanceObject AppearanceHover { get; } = new AppearanceObject();
		public AppearanceObject AppearanceSelected { get; } = new AppearanceObject();
		public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
		public SuperToolTip SuperTip { get; set; }
	}
	public class BackstageViewItem : BackstageViewItemBase { public event BackstageViewItemEventHandler ItemClick; internal void RaiseClick() => ItemClick?.Invoke(this, new BackstageViewItemEventArgs(this)); }
	public class BackstageViewItemSeparator : BackstageViewItemBase { }
	public class BackstageViewTabItem : BackstageViewItem
	{
		BackstageViewClientControl content;
		public BackstageViewClientControl ContentControl { get => content; set { content = value; Owner?.Relayout(); } }
		public bool Selected { get => Owner?.SelectedTab == this; set { if (value && Owner != null) Owner.SelectedTab = this; } }
	}
	public class BackstageViewClientControl : XtraScrollableControl { }
	public class BackstageViewItemCollection : Collection<BackstageViewItemBase>
	{
		readonly BackstageViewControl o; internal BackstageViewItemCollection(BackstageViewControl o) { this.o = o; }
		public void AddRange(BackstageViewItemBase[] items) { foreach (var i in items) Add(i); }
		protected override void InsertItem(int i, BackstageViewItemBase x) { x.Owner = o; base.InsertItem(i, x); o.Relayout(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); o.Relayout(); }
	}
	public class BackstageViewItemViewInfo { public BackstageViewItemViewInfo(BackstageViewItemBase i, Rectangle r) { Item = i; Bounds = r; } public BackstageViewItemBase Item { get; } public Rectangle Bounds { get; } }
	public class BackstageViewInfo
	{
		readonly BackstageViewControl c; internal BackstageViewInfo(BackstageViewControl c) { this.c = c; }
		public BackstageViewItemViewInfo GetItemByPoint(Point p) => c.ItemRects().Where(x => x.Bounds.Contains(p)).FirstOrDefault();
	}
	/// <summary>A left pane of items (painted) and the selected tab's content at the right.</summary>
	public class BackstageViewControl : Control, ISupportInitialize
	{
		BackstageViewTabItem selected;
		public BackstageViewControl() { Items = new BackstageViewItemCollection(this); SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.Selectable, true); }
		public BackstageViewItemCollection Items { get; }
		public BarAndDockingController Controller { get; set; }
		public RibbonControlColorScheme ColorScheme { get; set; }
		public int LeftPaneMinWidth { get; set; } = 150;
		public DevExpress.XtraBars.Ribbon.BackstageViewStyle Style { get; set; }
		public event BackstageViewItemEventHandler SelectedTabChanged;
		public event BackstageViewItemEventHandler ItemClick;
		public BackstageViewTabItem SelectedTab { get => selected; set { if (value == selected) return; selected = value; Relayout(); OnSelectedTabChanged(value); } }
		public int SelectedTabIndex { get => selected == null ? -1 : Items.OfType<BackstageViewTabItem>().ToList().IndexOf(selected); set { var t = Items.OfType<BackstageViewTabItem>().ToList(); SelectedTab = value >= 0 && value < t.Count ? t[value] : null; } }
		protected virtual void OnSelectedTabChanged(BackstageViewTabItem item) => SelectedTabChanged?.Invoke(this, new BackstageViewItemEventArgs(item));
		public BackstageViewInfo GetViewInfo() => new BackstageViewInfo(this);
		int PaneWidth => Math.Max(LeftPaneMinWidth, 120);
		internal IEnumerable<BackstageViewItemViewInfo> ItemRects()
		{
			int y = 8;
			foreach (var i in Items.Where(x => x.Visible)) { int h = i is BackstageViewItemSeparator ? 9 : 32; yield return new BackstageViewItemViewInfo(i, new Rectangle(0, y, PaneWidth, h)); y += h; }
		}
		internal void Relayout()
		{
			if (selected == null) selected = Items.OfType<BackstageViewTabItem>().FirstOrDefault(x => x.Visible);
			foreach (var t in Items.OfType<BackstageViewTabItem>())
				if (t.ContentControl != null) { if (t.ContentControl.Parent != this) Controls.Add(t.ContentControl); t.ContentControl.Visible = t == selected; t.ContentControl.Bounds = new Rectangle(PaneWidth, 0, Math.Max(0, Width - PaneWidth), Height); }
			Invalidate();
		}
		protected override void OnResize(EventArgs e) { base.OnResize(e); Relayout(); }
		protected override void OnMouseDown(MouseEventArgs e)
		{
			base.OnMouseDown(e);
			var vi = GetViewInfo().GetItemByPoint(e.Location);
			if (vi == null || !vi.Item.Enabled) return;
			if (vi.Item is BackstageViewTabItem t) SelectedTab = t;
			if (vi.Item is BackstageViewItem bi) { bi.RaiseClick(); ItemClick?.Invoke(this, new BackstageViewItemEventArgs(bi)); }
		}
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			using (var b = new SolidBrush(SystemColors.ControlLight)) e.Graphics.FillRectangle(b, 0, 0, PaneWidth, Height);
			foreach (var r in ItemRects())
			{
				if (r.Item is BackstageViewItemSeparator) { e.Graphics.DrawLine(SystemPens.ControlDark, 8, r.Bounds.Y + 4, PaneWidth - 8, r.Bounds.Y + 4); continue; }
				if (r.Item == selected) using (var b = new SolidBrush(SystemColors.Highlight)) e.Graphics.FillRectangle(b, r.Bounds);
				int x = 8; var img = r.Item.Glyph;
				if (img != null) { e.Graphics.DrawImage(img, x, r.Bounds.Y + (r.Bounds.Height - Math.Min(img.Height, 24)) / 2, Math.Min(img.Width, 24), Math.Min(img.Height, 24)); x += 30; }
				TextRenderer.DrawText(e.Graphics, r.Item.Caption, Font, new Rectangle(x, r.Bounds.Y, PaneWidth - x, r.Bounds.Height), r.Item == selected ? SystemColors.HighlightText : r.Item.Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
			}
		}
		public void BeginInit() { }
		public void EndInit() => Relayout();
	}
	public enum BackstageViewStyle { Default, Classic }

	public class RibbonHitInfo { public GalleryItem GalleryItem { get; set; } }
	public class GalleryItemClickEventArgs : EventArgs { public GalleryItemClickEventArgs(object ribbon, Gallery.BaseGallery gallery, GalleryItem item) { Gallery = gallery; Item = item; } public Gallery.BaseGallery Gallery { get; } public GalleryItem Item { get; } }
	public delegate void GalleryItemClickEventHandler(object sender, GalleryItemClickEventArgs e);
	public class GalleryItem
	{
		public GalleryItem() { }
		public GalleryItem(Image image, string caption, string description) { Image = image; Caption = caption; Description = description; }
		public string Caption { get; set; }
		public string Description { get; set; }
		public string Hint { get; set; }
		public Image Image { get => ImageOptions.Image; set => ImageOptions.Image = value; }
		public ImageOptions ImageOptions { get; } = new ImageOptions();
		public bool Checked { get; set; }
		public bool Visible { get; set; } = true;
		public bool Enabled { get; set; } = true;
		public object Value { get; set; }
		public SuperToolTip SuperTip { get; set; }
		public GalleryItemGroup GalleryGroup { get; internal set; }
	}
	public class GalleryItemCollection : Collection<GalleryItem>
	{
		readonly GalleryItemGroup g; internal GalleryItemCollection(GalleryItemGroup g) { this.g = g; }
		public void AddRange(GalleryItem[] items) { foreach (var i in items) Add(i); }
		protected override void InsertItem(int i, GalleryItem x) { x.GalleryGroup = g; base.InsertItem(i, x); }
	}
	public class GalleryItemGroup { public GalleryItemGroup() { Items = new GalleryItemCollection(this); } public List<GalleryItem> GetCheckedItems() => Items.Where(i => i.Checked).ToList(); public string Caption { get; set; } public bool Visible { get; set; } = true; public GalleryItemCollection Items { get; } }
	public class GalleryItemGroupCollection : Collection<GalleryItemGroup> { public void AddRange(GalleryItemGroup[] g) { foreach (var x in g) Add(x); } }
	public class GalleryControlClient : Control { public GalleryControl GalleryControl { get; set; } }
	/// <summary>Items in rows of ImageSize cells, painted; a click checks the item and raises ItemClick.</summary>
	public class GalleryControl : Control, ISupportInitialize
	{
		Gallery.GalleryControlGallery gallery;
		public GalleryControl() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.Selectable, true); Controls.Add(GalleryControlClient); }
		public Gallery.GalleryControlGallery Gallery => gallery ?? (gallery = CreateGallery());
		protected virtual Gallery.GalleryControlGallery CreateGallery() => new Gallery.GalleryControlGallery(this);
		public GalleryControlClient GalleryControlClient { get; } = new GalleryControlClient { Visible = false };
		public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
		public XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public int DesignGalleryGroupIndex { get; set; }
		public int DesignGalleryItemIndex { get; set; }
		public void BeginInit() { }
		public void EndInit() => Invalidate();
		protected override void OnMouseClick(MouseEventArgs e)
		{
			base.OnMouseClick(e);
			var it = Gallery.ViewInfo.HitItem(e.Location); if (it == null || !it.Enabled) return;
			// SingleCheck is handled like SingleRadio, so a click on the checked item keeps it
			// checked. In DevExpress, SingleCheck lets that click uncheck it.
			if (Gallery.ItemCheckMode == DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio || Gallery.ItemCheckMode == DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleCheck) foreach (var g in Gallery.Groups) foreach (var x in g.Items) x.Checked = x == it;
			else if (Gallery.ItemCheckMode == DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.Multiple) it.Checked = !it.Checked;
			Invalidate();
			Gallery.RaiseItemClick(it);
		}
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			foreach (var vi in Gallery.ViewInfo.Items())
			{
				var it = vi.Item; var r = vi.Bounds;
				if (it.Checked) using (var b = new SolidBrush(SystemColors.Highlight)) e.Graphics.FillRectangle(b, r);
				if (it.Image != null) e.Graphics.DrawImage(it.Image, new Rectangle(r.X + 2, r.Y + 2, Gallery.ImageSize.Width, Gallery.ImageSize.Height));
				if (Gallery.ShowItemText) TextRenderer.DrawText(e.Graphics, it.Caption, Font, new Rectangle(r.X, r.Bottom - Font.Height - 2, r.Width, Font.Height + 2), it.Checked ? SystemColors.HighlightText : ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.EndEllipsis);
			}
		}
	}
}
namespace DevExpress.XtraBars.Ribbon.Gallery
{
	using DevExpress.XtraBars.Ribbon.ViewInfo;
	public enum CheckDrawMode { Default, OnlyImage }
	public enum ItemCheckMode { None, SingleCheck, SingleRadio, Multiple }
	public class BaseGallery
	{
		public GalleryItemGroupCollection Groups { get; } = new GalleryItemGroupCollection();
		public Size ImageSize { get; set; } = new Size(32, 32);
		public int ColumnCount { get; set; }
		public bool ShowItemText { get; set; }
		public ItemCheckMode ItemCheckMode { get; set; }
		public Appearances Appearance { get; } = new Appearances();
		public object Images { get; set; }
		public event GalleryItemClickEventHandler ItemClick;
		internal void RaiseItemClick(GalleryItem i) => ItemClick?.Invoke(this, new GalleryItemClickEventArgs(null, this, i));
		public List<GalleryItem> GetCheckedItems() => GetAllItems().Where(i => i.Checked).ToList();
		public List<GalleryItem> GetAllItems() => Groups.SelectMany(g => g.Items).ToList();
		public DevExpress.Utils.Drawing.ImageLayoutMode ItemImageLayout { get; set; }
		public Size ItemSize { get; set; }
		public CheckDrawMode CheckDrawMode { get; set; }
	}
	public class GalleryControlGallery : BaseGallery
	{
		BaseGalleryViewInfo vi;
		public GalleryControlGallery() { }
		public GalleryControlGallery(GalleryControl c) { GalleryControl = c; }
		public GalleryControl GalleryControl { get; }
		public GalleryControlGalleryViewInfo ViewInfo => (GalleryControlGalleryViewInfo)(vi ?? (vi = CreateViewInfo()));
		protected virtual BaseGalleryViewInfo CreateViewInfo() => new GalleryControlGalleryViewInfo(this);
	}
}
namespace DevExpress.XtraBars.Ribbon.ViewInfo
{
	using DevExpress.XtraBars.Ribbon.Gallery;
	public class GalleryItemViewInfo { public GalleryItemViewInfo(GalleryItem i, Rectangle r) { Item = i; Bounds = r; } public GalleryItem Item { get; } public Rectangle Bounds { get; } }
	public class BaseGalleryViewInfo
	{
		public BaseGalleryViewInfo(BaseGallery g) { Gallery = g; }
		public BaseGallery Gallery { get; }
		internal virtual int Width => 400;
		/// <summary>
		/// Cells run in one flow across all visible groups, with no group captions and no scroll
		/// bar; the DevExpress gallery control scrolls items that do not fit. With a 32x32
		/// ImageSize and ShowItemText, each cell is 40 by 52, so a 400 wide control holds 10
		/// columns.
		/// </summary>
		internal IEnumerable<GalleryItemViewInfo> Items()
		{
			int cw = Gallery.ImageSize.Width + 8, ch = Gallery.ImageSize.Height + (Gallery.ShowItemText ? 20 : 6);
			int cols = Gallery.ColumnCount > 0 ? Gallery.ColumnCount : Math.Max(1, Width / cw), n = 0;
			foreach (var g in Gallery.Groups.Where(x => x.Visible)) foreach (var i in g.Items.Where(x => x.Visible)) { yield return new GalleryItemViewInfo(i, new Rectangle(n % cols * cw, n / cols * ch, cw, ch)); n++; }
		}
		internal GalleryItem HitItem(Point p) => Items().FirstOrDefault(x => x.Bounds.Contains(p))?.Item;
		protected RibbonHitInfo CalcHitInfo(Point p) { var vi = Items().FirstOrDefault(x => x.Bounds.Contains(p)); return new RibbonHitInfo { GalleryItem = vi?.Item }; }
		protected GalleryItemViewInfo GetItemInfo(GalleryItem i) => Items().FirstOrDefault(x => x.Item == i);
	}
	public class GalleryControlGalleryViewInfo : BaseGalleryViewInfo
	{
		public GalleryControlGalleryViewInfo(GalleryControlGallery g) : base(g) { }
		internal override int Width => ((GalleryControlGallery)Gallery).GalleryControl?.ClientSize.Width ?? 400;
	}
}
