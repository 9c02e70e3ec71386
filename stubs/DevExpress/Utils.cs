// Stands in for DevExpress WinForms: Utils, LookAndFeel, Data, Drawing, Office, Portable (shared small types).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DevExpress.Utils
{
	public enum DefaultBoolean { True, False, Default }
	public enum HorzAlignment { Default, Near, Center, Far }
	public enum VertAlignment { Default, Top, Center, Bottom }
	public enum WordWrap { Default, Wrap, NoWrap }
	public enum Trimming { Default, None, Character, Word }
	public enum FormatType { None, Numeric, DateTime, Custom }
	public enum ToolTipType { Default, Standard, SuperTip }
	public enum ToolTipAnchor { Default, Object, Cursor }
	public enum ToolTipLocation { Default, BottomLeft, BottomCenter, BottomRight, TopLeft, TopCenter, TopRight, LeftTop, LeftCenter, LeftBottom, RightTop, RightCenter, RightBottom }
	public enum ToolTipIconType { None, Application, Error, Exclamation, Hand, Information, Question, Warning }
	public enum GroupElementLocation { Default, BeforeText, AfterText }

	public class TextOptions
	{
		public HorzAlignment HAlignment { get; set; }
		public VertAlignment VAlignment { get; set; }
		public WordWrap WordWrap { get; set; }
		public Trimming Trimming { get; set; }
	}
	public class AppearanceOptions
	{
		public bool UseFont { get; set; }
		public bool UseBackColor { get; set; }
		public bool UseForeColor { get; set; }
		public bool UseBorderColor { get; set; }
		public bool UseTextOptions { get; set; }
	}
	public class AppearanceDefault
	{
		public static readonly AppearanceDefault Empty = new AppearanceDefault();
		public Color ForeColor, BackColor, BorderColor;
		public Font Font;
	}
	public class AppearanceObject
	{
		public AppearanceObject() { }
		public AppearanceObject(AppearanceDefault d) { if (d != null) { ForeColor = d.ForeColor; BackColor = d.BackColor; BorderColor = d.BorderColor; font = d.Font; } }
		public static Font DefaultFont { get; set; } = Control.DefaultFont;
		public static Font DefaultMenuFont { get; set; } = Control.DefaultFont;
		public event EventHandler Changed;
		Font font; Color back, fore;
		public Font Font { get => font ?? DefaultFont; set { font = value; Options.UseFont = true; Changed?.Invoke(this, EventArgs.Empty); } }
		/// <summary>
		/// Setting BackColor or ForeColor (and BorderColor) leaves Options.UseBackColor,
		/// UseForeColor and UseBorderColor as they were in this stub. DevExpress turns the matching
		/// Use option on when the colour is set. Here only the Font setter does that.
		/// </summary>
		public Color BackColor { get => back; set { back = value; Changed?.Invoke(this, EventArgs.Empty); } }
		public Color ForeColor { get => fore; set { fore = value; Changed?.Invoke(this, EventArgs.Empty); } }
		public Color BackColor2 { get; set; }
		public Color BorderColor { get; set; }
		public float FontSizeDelta { get; set; }
		public System.Drawing.Drawing2D.LinearGradientMode GradientMode { get; set; }
		public Image Image { get; set; }
		public AppearanceOptions Options { get; } = new AppearanceOptions();
		public TextOptions TextOptions { get; } = new TextOptions();
		/// <summary>
		/// Copies only the font, back, fore and border colours, then raises Changed. The DevExpress
		/// Assign also copies the options, text options, second gradient colour and image.
		/// </summary>
		public void Assign(AppearanceObject a) { font = a.font; back = a.back; fore = a.fore; BorderColor = a.BorderColor; Changed?.Invoke(this, EventArgs.Empty); }
	}
	public class SerializableAppearanceObject : AppearanceObject { }
	/// <summary>Named appearances, made on first use.</summary>
	public class Appearances : IEnumerable<AppearanceObject>
	{
		public IEnumerator<AppearanceObject> GetEnumerator() => d.Values.GetEnumerator();
		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
		readonly Dictionary<string, AppearanceObject> d = new Dictionary<string, AppearanceObject>();
		protected AppearanceObject G([CallerMemberName] string n = null) { if (!d.TryGetValue(n, out var a)) d[n] = a = new AppearanceObject(); return a; }
		public AppearanceObject ColumnFilterButton => G(); public AppearanceObject ColumnFilterButtonActive => G(); public AppearanceObject CustomizationFormHint => G();
		public AppearanceObject DetailTip => G(); public AppearanceObject Empty => G(); public AppearanceObject EvenRow => G();
		public AppearanceObject FieldCaption => G(); public AppearanceObject FieldValue => G(); public AppearanceObject FilterCloseButton => G();
		public AppearanceObject FilterPanel => G(); public AppearanceObject FixedLine => G(); public AppearanceObject FocusedCell => G();
		public AppearanceObject FocusedRow => G(); public AppearanceObject FooterPanel => G(); public AppearanceObject GroupButton => G();
		public AppearanceObject GroupFooter => G(); public AppearanceObject GroupPanel => G(); public AppearanceObject GroupRow => G();
		public AppearanceObject HeaderActive => G(); public AppearanceObject HeaderPanel => G(); public AppearanceObject HideSelectionRow => G();
		public AppearanceObject HorzLine => G(); public AppearanceObject Item => G(); public AppearanceObject ItemActive => G();
		public AppearanceObject ItemDisabled => G(); public AppearanceObject ItemHotTracked => G(); public AppearanceObject ItemPressed => G();
		public AppearanceObject Lines => G(); public AppearanceObject NavigationPaneHeader => G(); public AppearanceObject Normal => G();
		public AppearanceObject OddRow => G(); public AppearanceObject PageClient => G(); public AppearanceObject Preview => G(); public AppearanceObject Row => G();
		public AppearanceObject RowSeparator => G(); public AppearanceObject SelectedRow => G(); public AppearanceObject TopNewRow => G();
		public AppearanceObject VertLine => G(); public AppearanceObject ViewCaption => G();
	}

	public class KeyShortcut
	{
		public KeyShortcut() { }
		public KeyShortcut(Shortcut s) { Key = (Keys)s; }
		public KeyShortcut(Keys k) { Key = k; }
		public Keys Key { get; set; }
		public static readonly KeyShortcut Empty = new KeyShortcut();
	}
	public class FormatInfo
	{
		public FormatType FormatType { get; set; }
		public string FormatString { get; set; } = "";
		public IFormatProvider Format { get; set; }
		public string GetDisplayText(object v)
		{
			if (v == null || v is DBNull) return "";
			if (FormatType != FormatType.None && !string.IsNullOrEmpty(FormatString) && v is IFormattable f)
				return FormatString.Contains("{") ? string.Format(FormatString, v) : f.ToString(FormatString, Format);
			return Convert.ToString(v);
		}
	}

	public abstract class BaseToolTipItem { public string Text { get; set; } public Image Image { get => ImageOptions.Image; set => ImageOptions.Image = value; } public DevExpress.XtraEditors.ImageOptions ImageOptions { get; } = new DevExpress.XtraEditors.ImageOptions(); public int LeftIndent { get; set; } public AppearanceObject Appearance { get; } = new AppearanceObject(); public ToolTipIconType Icon { get; set; } public bool AllowHtmlText { get; set; } }
	public class ToolTipItem : BaseToolTipItem { }
	public class ToolTipTitleItem : ToolTipItem { }
	public class ToolTipSeparatorItem : BaseToolTipItem { }
	public class SuperToolTip
	{
		public List<BaseToolTipItem> Items { get; } = new List<BaseToolTipItem>();
		public int MaxWidth { get; set; }
		public bool FixedTooltipWidth { get; set; }
		public DefaultBoolean AllowHtmlText { get; set; }
		/// <summary>Fills the tip from a title, contents and footer.</summary>
		public void Setup(SuperToolTipSetupArgs a) { Items.Clear(); if (!string.IsNullOrEmpty(a.Title.Text) || a.Title.Image != null) Items.Add(a.Title); Items.Add(a.Contents); if (a.ShowFooterSeparator) Items.Add(new ToolTipSeparatorItem()); AllowHtmlText = a.AllowHtmlText; }
		public override string ToString() => string.Join(Environment.NewLine, Items.ConvertAll(i => i.Text));
	}
	public class SuperToolTipSetupArgs { public ToolTipTitleItem Title { get; } = new ToolTipTitleItem(); public ToolTipItem Contents { get; } = new ToolTipItem(); public DefaultBoolean AllowHtmlText { get; set; } public bool ShowFooterSeparator { get; set; } }
	public class SuperToolTipWindow : Form { }
	public class ToolTipControlInfo
	{
		public ToolTipControlInfo() { }
		public ToolTipControlInfo(object obj, string text) { Object = obj; Text = text; }
		public object Object { get; set; }
		public string Text { get; set; }
		public string Title { get; set; }
		public SuperToolTip SuperTip { get; set; }
		public ToolTipAnchor ToolTipAnchor { get; set; }
	}
	public class ToolTipControllerShowEventArgs : EventArgs
	{
		public Control SelectedControl { get; set; }
		public string ToolTip { get; set; }
		public string Title { get; set; }
		public SuperToolTip SuperTip { get; set; }
		public ToolTipType ToolTipType { get; set; }
		public bool Show { get; set; } = true;
		public AppearanceObject Appearance { get; } = new AppearanceObject();
	}
	public class ToolTipControllerGetActiveObjectInfoEventArgs : EventArgs
	{
		public ToolTipControllerGetActiveObjectInfoEventArgs(Control c, Point p) { SelectedControl = c; ControlMousePosition = p; }
		public Control SelectedControl { get; }
		public Point ControlMousePosition { get; }
		public ToolTipControlInfo Info { get; set; }
	}
	public delegate void ToolTipControllerGetActiveObjectInfoEventHandler(object sender, ToolTipControllerGetActiveObjectInfoEventArgs e);
	public delegate void ToolTipControllerBeforeShowEventHandler(object sender, ToolTipControllerShowEventArgs e);
	/// <summary>Shows plain text tooltips through a WinForms ToolTip.</summary>
	public class ToolTipController : Component
	{
		readonly ToolTip tip = new ToolTip();
		public ToolTipController() { }
		public ToolTipController(IContainer c) : this() { c?.Add(this); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public bool AllowHtmlText { get; set; }
		public bool Active { get => tip.Active; set => tip.Active = value; }
		public int AutoPopDelay { get => tip.AutoPopDelay; set => tip.AutoPopDelay = value; }
		public ToolTipType ToolTipType { get; set; }
		/// <summary>
		/// Nothing in this stub raises GetActiveObjectInfo when the mouse hovers over a control;
		/// only the internal Ask method fires it. DevExpress raises it on its own to ask for the
		/// object under the cursor.
		/// </summary>
		public event ToolTipControllerGetActiveObjectInfoEventHandler GetActiveObjectInfo;
		public event ToolTipControllerBeforeShowEventHandler BeforeShow;
		public string GetToolTip(Control c) => tip.GetToolTip(c);
		/// <summary>
		/// Shows plain text through the WinForms ToolTip, under the control's bottom left corner,
		/// for AutoPopDelay or 5000 ms. A SuperTip becomes its items' texts joined by new lines.
		/// DevExpress shows the super tip in its own rich window.
		/// </summary>
		public void ShowHint(ToolTipControllerShowEventArgs a, Control c) { BeforeShow?.Invoke(this, a); if (a.Show && c != null && c.IsHandleCreated && c.Visible && c.FindForm()?.Visible == true) tip.Show(a.ToolTip ?? a.SuperTip?.ToString() ?? "", c, 0, c.Height, AutoPopDelay > 0 ? AutoPopDelay : 5000); }
		internal ToolTipControlInfo Ask(Control c, Point p) { var a = new ToolTipControllerGetActiveObjectInfoEventArgs(c, p); GetActiveObjectInfo?.Invoke(this, a); return a.Info; }
	}

	/// <summary>A list of images, as an ImageList that also keeps the Image objects.</summary>
	public class ImageCollection : Component, ISupportInitialize
	{
		public ImageCollection() { }
		public ImageCollection(IContainer c) { c?.Add(this); }
		public List<Image> Images { get; } = new List<Image>();
		/// <summary>
		/// The stream is stored but never read, so images saved in it never reach Images.
		/// DevExpress loads its images from this stream.
		/// </summary>
		public ImageCollectionStreamer ImageStream { get; set; }
		public void AddImage(Image i) => Images.Add(i);
		public void AddImage(Image i, string key) { Images.Add(i); keys.Add(key); }
		readonly List<string> keys = new List<string>();
		public void BeginInit() { }
		public void EndInit() { }
	}
	[Serializable] public class ImageCollectionStreamer { public ImageCollectionStreamer() { } public ImageCollectionStreamer(ImageCollection c) { } }
}

namespace DevExpress.Utils.Drawing
{
	public enum ObjectState { Normal = 0, Hot = 1, Pressed = 2, Disabled = 4, Selected = 8 }
	public enum ImageLayoutMode { Default, Stretch, ZoomInside, ZoomOutside, MiddleCenter, TopLeft, Squeeze, StretchHorizontal, StretchVertical }
	public class GraphicsCache : IDisposable
	{
		public GraphicsCache(Graphics g) { Graphics = g; }
		public GraphicsCache(PaintEventArgs e) { Graphics = e.Graphics; }
		public Graphics Graphics { get; }
		public GraphicsPainter Paint => new GraphicsPainter();
		public void DrawString(string s, Font f, Brush b, Rectangle r, StringFormat sf) => Graphics.DrawString(s, f, b, r, sf);
		public void DrawImage(Image i, Rectangle r) => Graphics.DrawImage(i, r);
		public void Dispose() { }
	}
}

namespace DevExpress.Utils.Drawing
{
	public class GraphicsPainter
	{
		/// <summary>Draws text with the part [start, start + highlight length) on a highlight colour.</summary>
		public void DrawMultiColorString(GraphicsCache cache, Rectangle r, string text, string highlight, AppearanceObject a, Color fore, Color back, bool useHotkeyPrefix, int start)
		{
			var g = cache.Graphics; var f = a.Font; int n = Math.Min(highlight?.Length ?? 0, Math.Max(0, text.Length - start)); var fl = TextFormatFlags.NoPadding | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix;
			int x0 = r.X + TextRenderer.MeasureText(g, text.Substring(0, start), f, r.Size, fl).Width, w = TextRenderer.MeasureText(g, text.Substring(start, n), f, r.Size, fl).Width;
			if (n > 0) using (var b = new SolidBrush(back)) g.FillRectangle(b, x0, r.Y, w, r.Height);
			TextRenderer.DrawText(g, text, f, r, fore, fl);
		}
	}
}

namespace DevExpress.LookAndFeel
{
	public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, Skin }
	public enum SkinStyle { DevExpress, Basic }
	public class UserLookAndFeel
	{
		public void SetStyle(LookAndFeelStyle style, bool xp, bool useDefault) { Style = style; UseWindowsXPTheme = xp; UseDefaultLookAndFeel = useDefault; }
		public static UserLookAndFeel Default { get; } = new UserLookAndFeel();
		public LookAndFeelStyle Style { get; set; } = LookAndFeelStyle.Skin;
		public string SkinName { get; set; } = "DevExpress Style";
		public bool UseDefaultLookAndFeel { get; set; } = true;
		public bool UseWindowsXPTheme { get; set; }
		/// <summary>
		/// Only records the skin name. In DevExpress this switches the skin and repaints the
		/// controls that use this look and feel.
		/// </summary>
		public void SetSkinStyle(string s) => SkinName = s;
		public void SetSkinStyle(SkinStyle s) => SetSkinStyle(s.ToString());
	}
	public class DefaultLookAndFeel : Component
	{
		public DefaultLookAndFeel() { }
		public DefaultLookAndFeel(IContainer c) { c?.Add(this); }
		public UserLookAndFeel LookAndFeel => UserLookAndFeel.Default;
	}
}

namespace DevExpress.Data
{
	public enum ColumnSortOrder { None, Ascending, Descending }
	public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
	public enum SelectionChangedAction { Add, Remove, Refresh }
	public class SelectionChangedEventArgs : EventArgs
	{
		public SelectionChangedEventArgs() { }
		/// <summary>
		/// The row handle h is dropped; unlike DevExpress, this stub has no ControllerRow property
		/// to read it back.
		/// </summary>
		public SelectionChangedEventArgs(SelectionChangedAction a, int h) { Action = a; }
		public SelectionChangedAction Action { get; }
	}
	public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);
	/// <summary>The rows and fields of a data source (DataTable, DataSet + member, BindingSource, list).</summary>
	internal static class DataHelper
	{
		public static System.Collections.IList List(object ds, string member = null)
		{
			if (ds is System.Data.DataSet set && !string.IsNullOrEmpty(member)) return set.Tables[member]?.DefaultView;
			if (ds is IListSource ls) ds = ls.GetList();
			return ds as System.Collections.IList ?? (ds is System.Collections.IEnumerable en ? en.Cast<object>().ToList() : null);
		}
		public static PropertyDescriptorCollection Props(object ds, string member = null)
		{
			var l = List(ds, member);
			if (l is ITypedList tl) return tl.GetItemProperties(null);
			if (l != null && l.Count > 0) return TypeDescriptor.GetProperties(l[0]);
			var t = l?.GetType().GetInterfaces().FirstOrDefault(i => i.IsGenericType && i.GetGenericTypeDefinition() == typeof(IList<>))?.GetGenericArguments()[0];
			return t != null ? TypeDescriptor.GetProperties(t) : PropertyDescriptorCollection.Empty;
		}
	}
}
namespace DevExpress.Data.Mask
{
	public class MaskManager { }
	public class RegExpMaskManager : MaskManager { }
	public class DateTimeMaskManager : MaskManager { }
}
namespace DevExpress.Drawing.Printing { public enum DXPaperKind { Custom = 0, Letter = 1, A3 = 8, A4 = 9, A5 = 11 } }
namespace DevExpress.Office { public enum DocumentUnit { Document, Inch, Millimeter, Point } }
namespace DevExpress.Portable
{
	public struct PortablePadding
	{
		public PortablePadding(int all) { Left = Top = Right = Bottom = all; }
		public PortablePadding(int l, int t, int r, int b) { Left = l; Top = t; Right = r; Bottom = b; }
		public int Left { get; set; } public int Top { get; set; } public int Right { get; set; } public int Bottom { get; set; }
	}
}
namespace DevExpress.Utils.Win { public class ToolTipControllerVistaWindow : Form { } }
namespace DevExpress.Utils.Menu
{
	public class DXPopupMenu : ContextMenuStrip { }
	public interface IDXMenuManager { }
	public static class MenuManagerHelper { public static void ShowMenu(DXPopupMenu menu, DevExpress.LookAndFeel.UserLookAndFeel lf, IDXMenuManager manager, Control c, Point p) => menu?.Show(c, p); }
}
