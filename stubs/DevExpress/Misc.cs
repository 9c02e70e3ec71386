// Stands in for DevExpress WinForms XtraLayout, XtraCharts, XtraGauges, XtraPdfViewer, XtraSpreadsheet and XtraPrinting: plain renderers that keep what they are given.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraLayout.Utils
{
	public struct Padding
	{
		public Padding(int all) { Left = Top = Right = Bottom = all; }
		public Padding(int l, int r, int t, int b) { Left = l; Right = r; Top = t; Bottom = b; }
		public int Left { get; set; } public int Right { get; set; } public int Top { get; set; } public int Bottom { get; set; }
	}
}
namespace DevExpress.XtraLayout
{
	public enum TextAlignModeItem { UseParentOptions, AutoSize }
	public class OptionsItemText { public int TextToControlDistance { get; set; } = 5; }
	public class BaseLayoutItem : Component, ISupportInitialize
	{
		public string Name { get; set; }
		public string Text { get; set; }
		public string CustomizationFormText { get; set; }
		public bool TextVisible { get; set; } = true;
		public Size TextSize { get; set; }
		public Point Location { get; set; }
		public Size Size { get; set; }
		public Utils.Padding Padding { get; set; }
		public Utils.Padding Spacing { get; set; }
		public OptionsItemText OptionsItemText { get; } = new OptionsItemText();
		public void BeginInit() { }
		public void EndInit() { }
	}
	public class LayoutControlItem : BaseLayoutItem { public Control Control { get; set; } }
	public class LayoutControlGroup : BaseLayoutItem
	{
		public BaseLayoutItemCollection Items { get; } = new BaseLayoutItemCollection();
		public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
		public bool GroupBordersVisible { get; set; } = true;
	}
	public class BaseLayoutItemCollection : Collection<BaseLayoutItem> { public void AddRange(BaseLayoutItem[] items) { foreach (var i in items) Add(i); } }
	/// <summary>A container; its children keep the bounds the designer gave them.</summary>
	public class LayoutControl : Panel, ISupportInitialize
	{
		public LayoutControlGroup Root { get; set; } = new LayoutControlGroup();
		public LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new LookAndFeel.UserLookAndFeel();
		public void BeginInit() { }
		public void EndInit() { }
	}
}

namespace DevExpress.XtraCharts
{
	public enum LayoutDirection { Horizontal, Vertical }
	public enum LegendAlignmentHorizontal { Left, Center, Right }
	public enum LegendAlignmentVertical { Top, Center, Bottom, BottomOutside }
	public enum PieExplodeMode { None, All, MinValue, MaxValue, Others }
	public enum PieSeriesLabelPosition { Inside, Outside }
	public enum RotationType { UseMouseStandard, UseAngles }
	public enum ScaleType { Qualitative, DateTime, Auto }
	public enum SeriesPointKey { Argument, Value_1 }
	public enum SortingMode { None, Ascending, Descending }
	public class ChartElement : ISupportInitialize { public void BeginInit() { } public void EndInit() { } }
	public class Diagram : ChartElement { }
	public class SimpleDiagram3D : Diagram { public LayoutDirection LayoutDirection { get; set; } public int PerspectiveAngle { get; set; } public int RotationAngleX { get; set; } public RotationType RotationType { get; set; } public double VerticalScrollPercent { get; set; } }
	public class SeriesLabelBase : ChartElement { public string TextPattern { get; set; } }
	public class Pie3DSeriesLabel : SeriesLabelBase { public PieSeriesLabelPosition Position { get; set; } }
	public class SeriesViewBase : ChartElement { }
	public class Pie3DSeriesView : SeriesViewBase { public PieExplodeMode ExplodeMode { get; set; } }
	public class SeriesPoint { public SeriesPoint(object argument, params double[] values) { Argument = Convert.ToString(argument); Values = values; } public string Argument { get; } public double[] Values { get; } public Color Color { get; set; } }
	public class SeriesPointCollection : Collection<SeriesPoint> { }
	public class SeriesBase : ChartElement { public SeriesLabelBase Label { get; set; } public SeriesViewBase View { get; set; } }
	public class Series : SeriesBase
	{
		public Series() { }
		/// <summary>
		/// The view type is ignored here, and the chart always paints a pie. In DevExpress the view
		/// type chooses the series view.
		/// </summary>
		public Series(string name, object viewType) { Name = name; }
		public string Name { get; set; }
		public SeriesPointCollection Points { get; } = new SeriesPointCollection();
		public ScaleType ArgumentScaleType { get; set; }
		public DefaultBoolean CrosshairHighlightPoints { get; set; }
		public DefaultBoolean CrosshairLabelVisibility { get; set; }
		public DefaultBoolean LabelsVisibility { get; set; }
		public DefaultBoolean ToolTipEnabled { get; set; }
		public string LegendTextPattern { get; set; }
		public int SeriesID { get; set; }
		public SortingMode SeriesPointsSorting { get; set; }
		public SeriesPointKey SeriesPointsSortingKey { get; set; }
	}
	public class ChartMargins { public int Left { get; set; } public int Right { get; set; } public int Top { get; set; } public int Bottom { get; set; } }
	public class ChartBorder { public Color Color { get; set; } public DefaultBoolean Visibility { get; set; } }
	public class Legend { public LegendAlignmentHorizontal AlignmentHorizontal { get; set; } public LegendAlignmentVertical AlignmentVertical { get; set; } public ChartBorder Border { get; } = new ChartBorder(); public DefaultBoolean EnableAntialiasing { get; set; } public int LegendID { get; set; } public ChartMargins Margins { get; } = new ChartMargins(); public Size MarkerSize { get; set; } = new Size(12, 12); public DefaultBoolean Visibility { get; set; } }
	public class ChartText { public string Text { get; set; } }
	/// <summary>Draws the first series as a pie with a legend below it.</summary>
	public class ChartControl : Control, ISupportInitialize
	{
		public ChartControl() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }
		public List<Series> Series { get; } = new List<Series>();
		public Series[] SeriesSerializable { get => Series.ToArray(); set { Series.Clear(); Series.AddRange(value); } }
		public SeriesBase SeriesTemplate { get; } = new SeriesBase();
		public Diagram Diagram { get; set; }
		public Legend Legend { get; } = new Legend();
		public ChartBorder BorderOptions { get; } = new ChartBorder();
		public ChartText EmptyChartText { get; } = new ChartText();
		public ChartText SmallChartText { get; } = new ChartText();
		public new ChartMargins Padding { get; } = new ChartMargins();
		public DefaultBoolean CrosshairEnabled { get; set; }
		public string PaletteName { get; set; }
		/// <summary>
		/// Only repaints the control, while DevExpress reloads the series from their data source.
		/// </summary>
		public void RefreshData() => Invalidate();
		public void BeginInit() { }
		public void EndInit() { }
		static readonly Color[] palette = { Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.SlateGray };
		/// <summary>
		/// Diagram, the Legend options, labels, PaletteName and the other settings are stored but
		/// never read when painting, whereas DevExpress applies them.
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			var pts = Series.Count > 0 ? Series[0].Points.Where(p => p.Values.Length > 0 && p.Values[0] > 0).ToList() : new List<SeriesPoint>();
			double total = pts.Sum(p => p.Values[0]);
			int lh = pts.Count * (Font.Height + 2), size = Math.Max(10, Math.Min(Width, Height - lh) - 8);
			if (total <= 0) return;
			var r = new Rectangle((Width - size) / 2, 4, size, size); float a = -90;
			for (int i = 0; i < pts.Count; i++)
			{
				float sw = (float)(pts[i].Values[0] / total * 360);
				using (var b = new SolidBrush(pts[i].Color.IsEmpty ? palette[i % palette.Length] : pts[i].Color)) { e.Graphics.FillPie(b, r, a, sw); e.Graphics.FillRectangle(b, 4, r.Bottom + 4 + i * (Font.Height + 2), 10, 10); }
				e.Graphics.DrawString(pts[i].Argument + ": " + (pts[i].Values[0] / total).ToString("P1"), Font, SystemBrushes.ControlText, 18, r.Bottom + 2 + i * (Font.Height + 2));
				a += sw;
			}
		}
	}
}

namespace DevExpress.XtraGauges.Win
{
	/// <summary>
	/// An empty control that draws nothing, while DevExpress's GaugeControl draws its gauges.
	/// </summary>
	public class GaugeControl : Control, ISupportInitialize { public void BeginInit() { } public void EndInit() { } }
}

namespace DevExpress.XtraPdfViewer
{
	public enum PdfZoomMode { Custom, FitToWidth, FitToVisible, PageLevel }
	public enum PdfNavigationPaneVisibility { Default, Hidden, Collapsed, Expanded, Visible }
	public enum PdfNavigationPanePageVisibility { Default, None, Bookmarks, Thumbnails, Attachments, All }
	/// <summary>Keeps the loaded PDF and shows its size; there is no PDF renderer.</summary>
	public class PdfViewer : Control, ISupportInitialize
	{
		byte[] doc;
		public PdfViewer() { SetStyle(ControlStyles.ResizeRedraw, true); }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public bool AcceptsTab { get; set; }
		public bool DetachStreamAfterLoadComplete { get; set; }
		public new bool DoubleBuffered { get => base.DoubleBuffered; set => base.DoubleBuffered = value; }
		public int MaxPrintingDpi { get; set; }
		public int ImageCacheSize { get; set; }
		public bool ReadOnly { get; set; }
		public float ZoomFactor { get; set; } = 100;
		public PdfZoomMode ZoomMode { get; set; }
		public PdfNavigationPaneVisibility NavigationPaneInitialVisibility { get; set; }
		public PdfNavigationPaneVisibility NavigationPaneVisibility { get; set; }
		public PdfNavigationPanePageVisibility NavigationPanePageVisibility { get; set; }
		public BorderStyle BorderStyle { get; set; }
		public bool IsDocumentOpened => doc != null;
		public void LoadDocument(Stream s) { var ms = new MemoryStream(); s.CopyTo(ms); doc = ms.ToArray(); Invalidate(); }
		public void LoadDocument(string path) { using (var s = File.OpenRead(path)) LoadDocument(s); }
		public void CloseDocument() { doc = null; Invalidate(); }
		/// <summary>
		/// Does nothing, unlike DevExpress, which prints the loaded document.
		/// </summary>
		public void Print() { }
		public void BeginInit() { }
		public void EndInit() { }
		protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); if (doc != null) TextRenderer.DrawText(e.Graphics, "PDF (" + doc.Length + " bytes)", Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter); }
	}
}

namespace DevExpress.Spreadsheet { public enum DocumentFormat { Undefined, Xlsx, Xls, Xlsm, Csv, Text, OpenXml = Xlsx } }
namespace DevExpress.XtraSpreadsheet
{
	public class SpreadsheetView { public float ZoomFactor { get; set; } = 1; }
	/// <summary>Shows a CSV/text sheet in a grid; other formats are kept as bytes.</summary>
	public class SpreadsheetControl : Control, ISupportInitialize
	{
		readonly DataGridView grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, ColumnHeadersVisible = false };
		public SpreadsheetControl() { Controls.Add(grid); }
		public SpreadsheetView ActiveView { get; } = new SpreadsheetView();
		/// <summary>
		/// ReadOnly is ignored because the grid is always read-only, while DevExpress allows
		/// editing when ReadOnly is false.
		/// </summary>
		public bool ReadOnly { get; set; }
		public XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public byte[] Data { get; private set; }
		public void LoadDocument(Stream s, DevExpress.Spreadsheet.DocumentFormat f)
		{
			var ms = new MemoryStream(); s.CopyTo(ms); Data = ms.ToArray(); grid.Rows.Clear(); grid.Columns.Clear();
			if (f != DevExpress.Spreadsheet.DocumentFormat.Csv && f != DevExpress.Spreadsheet.DocumentFormat.Text) return;
			var rows = System.Text.Encoding.UTF8.GetString(Data).Split('\n').Select(l => l.TrimEnd('\r').Split(f == DevExpress.Spreadsheet.DocumentFormat.Csv ? ';' : '\t')).ToList();
			for (int i = 0, n = rows.Max(r => r.Length); i < n; i++) grid.Columns.Add("c" + i, "");
			foreach (var r in rows) grid.Rows.Add(r);
		}
		public void BeginInit() { }
		public void EndInit() { }
	}
}

namespace DevExpress.XtraPrinting
{
	public class PrintingSystem : Component { }
	/// <summary>Prints the shown text of a grid's rows.</summary>
	public class PrintableComponentLink : Component
	{
		/// <summary>
		/// The printing system passed in is ignored.
		/// </summary>
		public PrintableComponentLink(PrintingSystem ps) { }
		public object Component { get; set; }
		/// <summary>
		/// PaperKind is stored, but PrintDlg never applies it, unlike DevExpress.
		/// </summary>
		public System.Drawing.Printing.PaperKind PaperKind { get; set; }
		List<string> lines = new List<string>();
		public void CreateDocument()
		{
			lines = new List<string>();
			// Only a GridControl with a column view produces lines, and any other component prints
			// an empty document, whereas DevExpress prints other printable components too.
			if (Component is XtraGrid.GridControl g && g.MainView is XtraGrid.Views.Base.ColumnView v)
				for (int h = 0; h < v.RowCount; h++) lines.Add(string.Join("  ", v.Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).Select(c => v.GetRowCellDisplayText(h, c))));
		}
		public void PrintDlg()
		{
			using (var d = new System.Drawing.Printing.PrintDocument())
			using (var dlg = new PrintDialog { Document = d })
			{
				int i = 0;
				d.PrintPage += (s, e) => { float y = e.MarginBounds.Top; var f = Control.DefaultFont; while (i < lines.Count && y < e.MarginBounds.Bottom) { e.Graphics.DrawString(lines[i++], f, Brushes.Black, e.MarginBounds.Left, y); y += f.GetHeight(e.Graphics); } e.HasMorePages = i < lines.Count; };
				if (dlg.ShowDialog() == DialogResult.OK) d.Print();
			}
		}
	}
}
