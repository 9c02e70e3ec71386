// Stands in for DevExpress WinForms XtraRichEdit: RichEditControl on a RichTextBox; the UI bar items only keep what the designer sets.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraRichEdit
{
	public enum DocumentCapability { Default, Disabled, Enabled, Hidden }
	public enum DocumentFormat { Undefined, PlainText, Rtf, Html, OpenXml, Mht, OpenDocument, Doc, ePub }
	public enum RichEditViewType { Simple, Draft, PrintLayout }
	public enum RichEditBaseValueSource { Auto, Document, Control }
	public class NumberingOptions { public DocumentCapability Bulleted { get; set; } public DocumentCapability Simple { get; set; } public DocumentCapability MultiLevel { get; set; } }
	public class DocumentCapabilitiesOptions
	{
		public DocumentCapability Bookmarks { get; set; } public DocumentCapability CharacterFormatting { get; set; } public DocumentCapability CharacterStyle { get; set; } public DocumentCapability FloatingObjects { get; set; }
		public DocumentCapability HeadersFooters { get; set; } public DocumentCapability Hyperlinks { get; set; } public DocumentCapability InlinePictures { get; set; } public DocumentCapability ParagraphFormatting { get; set; }
		public DocumentCapability Paragraphs { get; set; } public DocumentCapability ParagraphStyle { get; set; } public DocumentCapability ParagraphTabs { get; set; } public DocumentCapability Sections { get; set; }
		public DocumentCapability Tables { get; set; } public DocumentCapability TableStyle { get; set; } public DocumentCapability TabSymbol { get; set; } public NumberingOptions Numbering { get; } = new NumberingOptions();
	}
	public class BehaviorOptions
	{
		public DocumentCapability Copy { get; set; } public DocumentCapability CreateNew { get; set; } public DocumentCapability Cut { get; set; } public DocumentCapability Drag { get; set; } public DocumentCapability Drop { get; set; }
		public DocumentCapability Open { get; set; } public DocumentCapability Printing { get; set; }
		public RichEditBaseValueSource FontSource { get; set; } public RichEditBaseValueSource ForeColorSource { get; set; }
	}
	public class FieldOptions { public bool UseCurrentCultureDateTimeFormat { get; set; } }
	public class MailMergeOptions { public bool KeepLastParagraph { get; set; } }
	public class RichEditControlOptions { public DocumentCapabilitiesOptions DocumentCapabilities { get; } = new DocumentCapabilitiesOptions(); public BehaviorOptions Behavior { get; } = new BehaviorOptions(); public FieldOptions Fields { get; } = new FieldOptions(); public MailMergeOptions MailMerge { get; } = new MailMergeOptions(); }
	public class SimpleView { public DevExpress.Portable.PortablePadding Padding { get; set; } public Color BackColor { get; set; } }
	public class RichEditViews { public SimpleView SimpleView { get; } = new SimpleView(); }
	public class RichEditView { readonly RichEditControl c; internal RichEditView(RichEditControl c) { this.c = c; } public float ZoomFactor { get => c.Box.ZoomFactor; set { if (value > 0.0156f && value < 64f) c.Box.ZoomFactor = value; } } }
	public class RichEditAppearance { public AppearanceObject Text { get; } = new AppearanceObject(); }

	/// <summary>A rich text editor on a RichTextBox: Text, RtfText, load and save as RTF or plain text.</summary>
	public class RichEditControl : Control, ISupportInitialize
	{
		internal readonly RichTextBox Box = new RichTextBox { Dock = DockStyle.Fill, BorderStyle = System.Windows.Forms.BorderStyle.None, AcceptsTab = true };
		readonly Dictionary<Type, object> services = new Dictionary<Type, object>();
		/// <summary>Mono's text layout adds a font to its kerning table twice when a line's first run changes while measuring (runs of other fonts); a table that takes the repeat keeps it from throwing.</summary>
		static RichEditControl() { var f = typeof(RichTextBox).Assembly.GetType("System.Windows.Forms.Line")?.GetField("kerning_fonts", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static); if (f?.GetValue(null) is System.Collections.Hashtable h) f.SetValue(null, new KerningTable(h)); }
		sealed class KerningTable : System.Collections.Hashtable { public KerningTable(System.Collections.IDictionary d) : base(d) { } public override void Add(object key, object value) => this[key] = value; }
		public RichEditControl()
		{
			Controls.Add(Box); Document = new API.Native.Document(this); ActiveView = new RichEditView(this);
			Box.TextChanged += (s, e) => { Modified = true; OnTextChanged(e); ContentChanged?.Invoke(this, e); };
			Box.KeyDown += (s, e) => OnKeyDown(e); Box.KeyPress += (s, e) => OnKeyPress(e); Box.KeyUp += (s, e) => OnKeyUp(e);
			Box.GotFocus += (s, e) => OnGotFocus(e); Box.LostFocus += (s, e) => OnLostFocus(e);
			Box.MouseDown += (s, e) => OnMouseDown(e); Box.Click += (s, e) => OnClick(e);
			Appearance.Text.Changed += (s, e) => { if (Appearance.Text.Options.UseFont) Box.Font = Appearance.Text.Font; };
		}
		public API.Native.Document Document { get; }
		public RichEditView ActiveView { get; }
		public RichEditControlOptions Options { get; } = new RichEditControlOptions();
		public RichEditViews Views { get; } = new RichEditViews();
		public RichEditAppearance Appearance { get; } = new RichEditAppearance();
		/// <summary>
		/// This only stores the value, and the single RichTextBox view stays as it is. DevExpress
		/// switches between the Simple, Draft and PrintLayout views.
		/// </summary>
		public RichEditViewType ActiveViewType { get; set; }
		public DevExpress.Office.DocumentUnit Unit { get; set; }
		public XtraEditors.Controls.BorderStyles BorderStyle { get => bs; set { bs = value; Box.BorderStyle = value == XtraEditors.Controls.BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; } }
		XtraEditors.Controls.BorderStyles bs;
		public object MenuManager { get; set; }
		public bool ShowCaretInReadOnly { get; set; }
		public bool ReadOnly { get => Box.ReadOnly; set => Box.ReadOnly = value; }
		public bool Modified { get; set; }
		/// <summary>
		/// DevExpress reports whether its printing library is present. Here it is fixed at false.
		/// </summary>
		public bool IsPrintingAvailable => false;
		public override string Text { get => Box.Text; set { Box.Text = value ?? ""; Modified = false; } }
		// The handle first: Mono puts a font change made before it over the whole text when it makes the handle.
		public string RtfText { get => Box.Rtf; set { if (string.IsNullOrEmpty(value)) Box.Clear(); else if (value.TrimStart().StartsWith("{\\rtf")) { _ = Box.Handle; Box.Rtf = value; } else Box.Text = value; Modified = false; } }
		public event EventHandler ContentChanged;
		public event EventHandler DocumentLoaded;
		public new bool Focus() => Box.Focus();
		/// <summary>
		/// Only Rtf goes through the RichText loader, and every other format, HTML and OpenXml
		/// included, is read as plain text. DevExpress parses each format it supports.
		/// </summary>
		public void LoadDocument(Stream s, DocumentFormat f) { Box.Clear(); if (f == DocumentFormat.Rtf) Box.LoadFile(s, RichTextBoxStreamType.RichText); else using (var r = new StreamReader(s)) Box.Text = r.ReadToEnd(); Modified = false; DocumentLoaded?.Invoke(this, EventArgs.Empty); }
		public void LoadDocument(string path, DocumentFormat f) { using (var s = File.OpenRead(path)) LoadDocument(s, f); }
		/// <summary>
		/// The format comes only from a .rtf extension, and anything else loads as plain text.
		/// DevExpress recognises the extensions of all the formats it supports.
		/// </summary>
		public void LoadDocument(string path) => LoadDocument(path, Path.GetExtension(path).Equals(".rtf", StringComparison.OrdinalIgnoreCase) ? DocumentFormat.Rtf : DocumentFormat.PlainText);
		/// <summary>
		/// Formats other than Rtf are written as UTF-8 plain text. DevExpress writes the requested
		/// format.
		/// </summary>
		public void SaveDocument(Stream s, DocumentFormat f) { if (f == DocumentFormat.Rtf) Box.SaveFile(s, RichTextBoxStreamType.RichText); else { var b = System.Text.Encoding.UTF8.GetBytes(Box.Text); s.Write(b, 0, b.Length); } Modified = false; }
		public void SaveDocument(string path, DocumentFormat f) { using (var s = File.Create(path)) SaveDocument(s, f); }
		/// <summary>
		/// The dialog offers only RTF and text. DevExpress lists every format it can save.
		/// </summary>
		public void SaveDocumentAs(IWin32Window owner) { using (var d = new SaveFileDialog { Filter = "RTF|*.rtf|Tekst|*.txt" }) if (d.ShowDialog(owner) == DialogResult.OK) SaveDocument(d.FileName, d.FilterIndex == 1 ? DocumentFormat.Rtf : DocumentFormat.PlainText); }
		/// <summary>
		/// This does nothing here. DevExpress opens a print dialog.
		/// </summary>
		public void ShowPrintDialog() { }
		public void ReplaceService<T>(T service) { if (service == null) services.Remove(typeof(T)); else services[typeof(T)] = service; }
		/// <summary>
		/// Both methods are empty, so no updates are held back during designer initialisation as
		/// DevExpress does.
		/// </summary>
		public void BeginInit() { }
		public void EndInit() { }
	}
}
namespace DevExpress.XtraRichEdit.Services { public interface ISyntaxHighlightService { void ForceExecute(); void Execute(); } }
namespace DevExpress.XtraRichEdit.Model
{
	public enum BorderLineStyle { None, Single, Double, Dashed }
	public class BorderInfo { public Color Color { get; set; } public bool Frame { get; set; } public int Offset { get; set; } public bool Shadow { get; set; } public BorderLineStyle Style { get; set; } public int Width { get; set; } }
}
namespace DevExpress.XtraRichEdit.API.Native
{
	public class DocumentPosition { public DocumentPosition(int p) { ToInt = p; } public int ToInt { get; } public override string ToString() => ToInt.ToString(); }
	public class DocumentRange { public DocumentRange(int start, int length) { Start = new DocumentPosition(start); Length = length; } public DocumentPosition Start { get; } public int Length { get; } public DocumentPosition End => new DocumentPosition(Start.ToInt + Length); }
	public class SectionMargins { public float Left { get; set; } public float Right { get; set; } public float Top { get; set; } public float Bottom { get; set; } }
	public class SectionPage { public DevExpress.Drawing.Printing.DXPaperKind PaperKind { get; set; } public float Width { get; set; } public float Height { get; set; } }
	public class Section { public SectionMargins Margins { get; } = new SectionMargins(); public SectionPage Page { get; } = new SectionPage(); }
	public class SyntaxHighlightProperties { public Color? ForeColor { get; set; } public Color? BackColor { get; set; } }
	public class SyntaxHighlightToken
	{
		public SyntaxHighlightToken(int start, int length, SyntaxHighlightProperties p) { Start = start; Length = length; Properties = p; }
		public int Start { get; } public int Length { get; } public int End => Start + Length; public SyntaxHighlightProperties Properties { get; }
	}
	/// <summary>The text of a RichEditControl with its page settings.</summary>
	public class Document
	{
		readonly XtraRichEdit.RichEditControl c;
		internal Document(XtraRichEdit.RichEditControl c) { this.c = c; }
		/// <summary>
		/// This holds one section whose margins and page settings are only stored and never change
		/// the text layout. In DevExpress, sections shape the page layout and can be added or
		/// removed.
		/// </summary>
		public List<Section> Sections { get; } = new List<Section> { new Section() };
		public DevExpress.Office.DocumentUnit Unit { get; set; }
		public string Text { get => c.Box.Text; set => c.Box.Text = value; }
		public DocumentPosition CaretPosition { get => new DocumentPosition(c.Box.SelectionStart); set => c.Box.SelectionStart = value.ToInt; }
		public DocumentRange Range => new DocumentRange(0, c.Box.TextLength);
		public DocumentRange Selection { get => new DocumentRange(c.Box.SelectionStart, c.Box.SelectionLength); set => c.Box.Select(value.Start.ToInt, value.Length); }
		public void InsertText(DocumentPosition p, string text) { c.Box.SelectionStart = p.ToInt; c.Box.SelectionLength = 0; c.Box.SelectedText = text; }
		/// <summary>Colours the given tokens in the text.</summary>
		public void ApplySyntaxHighlight(List<SyntaxHighlightToken> tokens)
		{
			int s = c.Box.SelectionStart, l = c.Box.SelectionLength;
			foreach (var t in tokens) { c.Box.Select(t.Start, t.Length); if (t.Properties.ForeColor.HasValue) c.Box.SelectionColor = t.Properties.ForeColor.Value; if (t.Properties.BackColor.HasValue) c.Box.SelectionBackColor = t.Properties.BackColor.Value; }
			c.Box.Select(s, l);
		}
		/// <summary>
		/// The WholeWord flag is ignored, so a match inside a longer word is still returned.
		/// DevExpress honours it.
		/// </summary>
		public DocumentRange[] FindAll(string text, SearchOptions o)
		{
			var r = new List<DocumentRange>(); if (string.IsNullOrEmpty(text)) return r.ToArray();
			var cmp = (o & SearchOptions.CaseSensitive) != 0 ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
			for (int i = c.Box.Text.IndexOf(text, cmp); i >= 0; i = c.Box.Text.IndexOf(text, i + text.Length, cmp)) r.Add(new DocumentRange(i, text.Length));
			return r.ToArray();
		}
	}
	[Flags] public enum SearchOptions { None = 0, CaseSensitive = 1, WholeWord = 2 }
}
namespace DevExpress.XtraRichEdit.Design { public class RepositoryItemRichEditFontSizeEdit : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { public XtraRichEdit.RichEditControl Control { get; set; } } public class RepositoryItemRichEditStyleEdit : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { public XtraRichEdit.RichEditControl Control { get; set; } } }
namespace DevExpress.XtraRichEdit.Forms.Design
{
	public class RepositoryItemBorderLineStyle : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { public XtraRichEdit.RichEditControl Control { get; set; } }
	public class RepositoryItemBorderLineWeight : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { public XtraRichEdit.RichEditControl Control { get; set; } }
	public class RepositoryItemFloatingObjectOutlineWeight : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { public XtraRichEdit.RichEditControl Control { get; set; } }
}
namespace DevExpress.XtraRichEdit.UI
{
	/// <summary>A RichEdit toolbar command; it keeps what the designer sets.</summary>
	public class RichEditItem : DevExpress.XtraBars.BarItem
	{
		protected override string DefaultCaption => GetType().Name.Replace("Item", "");
		public DevExpress.XtraEditors.Repository.RepositoryItem Edit { get; set; }
		public object EditValue { get; set; }
		public int OutlineLevel { get; set; }
	}
	public class RichEditBar : DevExpress.XtraBars.Bar { public new XtraRichEdit.RichEditControl Control { get; set; } }
	/// <summary>
	/// BarItems is only a list and Control is only stored, so nothing binds the items to the
	/// editor. The DevExpress controller does link them so their commands act on that control.
	/// </summary>
	public class RichEditBarController : Component, ISupportInitialize { public List<DevExpress.XtraBars.BarItem> BarItems { get; } = new List<DevExpress.XtraBars.BarItem>(); public XtraRichEdit.RichEditControl Control { get; set; } public void BeginInit() { } public void EndInit() { } }
	public class GalleryChangeTableStyleItem : RichEditItem
	{
		public DevExpress.XtraBars.Ribbon.Gallery.BaseGallery Gallery { get; } = new DevExpress.XtraBars.Ribbon.Gallery.BaseGallery();
		public object CurrentItem { get; set; } public object CurrentItemStyle { get; set; } public object CurrentStyle { get; set; } public object DeleteItemLink { get; set; } public object ModifyItemLink { get; set; } public object NewItemLink { get; set; } public object PopupGallery { get; set; }
	}
	public class ClipboardBar : RichEditBar { } public class CommonBar : RichEditBar { } public class FontBar : RichEditBar { } public class ParagraphBar : RichEditBar { }
	public class SymbolsBar : RichEditBar { }
	public class AddParagraphsToTableOfContentItem : RichEditItem { } public class AddSpacingAfterParagraphItem : RichEditItem { }
	public class AddSpacingBeforeParagraphItem : RichEditItem { } public class CapitalizeEachWordCaseItem : RichEditItem { }
	public class ChangeFloatingObjectAlignmentItem : RichEditItem { } public class ChangeFloatingObjectFillColorItem : RichEditItem { }
	public class ChangeFloatingObjectOutlineColorItem : RichEditItem { } public class ChangeFloatingObjectOutlineWeightItem : RichEditItem { }
	public class ChangeFloatingObjectTextWrapTypeItem : RichEditItem { } public class ChangeFontBackColorItem : RichEditItem { }
	public class ChangeFontColorItem : RichEditItem { } public class ChangeFontNameItem : RichEditItem { } public class ChangeFontSizeItem : RichEditItem { }
	public class ChangeLanguageItem : RichEditItem { } public class ChangePageColorItem : RichEditItem { } public class ChangeParagraphBackColorItem : RichEditItem { }
	public class ChangeParagraphLineSpacingItem : RichEditItem { } public class ChangeRangeEditingPermissionsItem : RichEditItem { }
	public class ChangeSectionColumnsItem : RichEditItem { } public class ChangeSectionLineNumberingItem : RichEditItem { }
	public class ChangeSectionPageMarginsItem : RichEditItem { } public class ChangeSectionPageOrientationItem : RichEditItem { }
	public class ChangeSectionPaperKindItem : RichEditItem { } public class ChangeStyleItem : RichEditItem { } public class ChangeTableBorderColorItem : RichEditItem { }
	public class ChangeTableBorderLineStyleItem : RichEditItem { } public class ChangeTableBorderLineWeightItem : RichEditItem { }
	public class ChangeTableBordersItem : RichEditItem { } public class ChangeTableCellsShadingItem : RichEditItem { } public class ChangeTextCaseItem : RichEditItem { }
	public class CheckSpellingItem : RichEditItem { } public class ClearFormattingItem : RichEditItem { } public class ClosePageHeaderFooterItem : RichEditItem { }
	public class CopyItem : RichEditItem { } public class CutItem : RichEditItem { } public class DecreaseIndentItem : RichEditItem { }
	public class DeleteTableColumnsItem : RichEditItem { } public class DeleteTableElementsItem : RichEditItem { } public class DeleteTableItem : RichEditItem { }
	public class DeleteTableRowsItem : RichEditItem { } public class EditPageFooterItem : RichEditItem { } public class EditPageHeaderItem : RichEditItem { }
	public class FileNewItem : RichEditItem { } public class FileOpenItem : RichEditItem { } public class FileSaveAsItem : RichEditItem { }
	public class FileSaveItem : RichEditItem { } public class FindItem : RichEditItem { } public class FloatingObjectBringForwardItem : RichEditItem { }
	public class FloatingObjectBringForwardSubItem : RichEditItem { } public class FloatingObjectBringInFrontOfTextItem : RichEditItem { }
	public class FloatingObjectBringToFrontItem : RichEditItem { } public class FloatingObjectSendBackwardItem : RichEditItem { }
	public class FloatingObjectSendBackwardSubItem : RichEditItem { } public class FloatingObjectSendBehindTextItem : RichEditItem { }
	public class FloatingObjectSendToBackItem : RichEditItem { } public class FontSizeDecreaseItem : RichEditItem { } public class FontSizeIncreaseItem : RichEditItem { }
	public class GoToNextHeaderFooterItem : RichEditItem { } public class GoToPageFooterItem : RichEditItem { } public class GoToPageHeaderItem : RichEditItem { }
	public class GoToPreviousHeaderFooterItem : RichEditItem { } public class IncreaseIndentItem : RichEditItem { } public class InsertBookmarkItem : RichEditItem { }
	public class InsertBreakItem : RichEditItem { } public class InsertCaptionPlaceholderItem : RichEditItem { } public class InsertColumnBreakItem : RichEditItem { }
	public class InsertEquationsCaptionItems : RichEditItem { } public class InsertFiguresCaptionItems : RichEditItem { } public class InsertFloatingPictureItem : RichEditItem { }
	public class InsertHyperlinkItem : RichEditItem { } public class InsertMergeFieldItem : RichEditItem { } public class InsertPageBreakItem : RichEditItem { }
	public class InsertPageBreakItem2 : RichEditItem { } public class InsertPageCountItem : RichEditItem { } public class InsertPageNumberItem : RichEditItem { }
	public class InsertPictureItem : RichEditItem { } public class InsertSectionBreakEvenPageItem : RichEditItem { } public class InsertSectionBreakNextPageItem : RichEditItem { }
	public class InsertSectionBreakOddPageItem : RichEditItem { } public class InsertSymbolItem : RichEditItem { } public class InsertTableColumnToLeftItem : RichEditItem { }
	public class InsertTableColumnToRightItem : RichEditItem { } public class InsertTableItem : RichEditItem { } public class InsertTableOfContentsItem : RichEditItem { }
	public class InsertTableOfEquationsItems : RichEditItem { } public class InsertTableOfFiguresItems : RichEditItem { }
	public class InsertTableOfFiguresPlaceholderItem : RichEditItem { } public class InsertTableOfTablesItems : RichEditItem { }
	public class InsertTableRowAboveItem : RichEditItem { } public class InsertTableRowBelowItem : RichEditItem { } public class InsertTablesCaptionItems : RichEditItem { }
	public class InsertTextBoxItem : RichEditItem { } public class MakeTextLowerCaseItem : RichEditItem { } public class MakeTextUpperCaseItem : RichEditItem { }
	public class MergeTableCellsItem : RichEditItem { } public class PasteItem : RichEditItem { } public class PasteSpecialItem : RichEditItem { }
	public class PrintItem : RichEditItem { } public class PrintPreviewItem : RichEditItem { } public class ProtectDocumentItem : RichEditItem { }
	public class QuickPrintItem : RichEditItem { } public class RedoItem : RichEditItem { } public class RemoveSpacingAfterParagraphItem : RichEditItem { }
	public class RemoveSpacingBeforeParagraphItem : RichEditItem { } public class ReplaceItem : RichEditItem { } public class ResetTableCellsAllBordersItem : RichEditItem { }
	public class SelectTableCellItem : RichEditItem { } public class SelectTableColumnItem : RichEditItem { } public class SelectTableElementsItem : RichEditItem { }
	public class SelectTableItem : RichEditItem { } public class SelectTableRowItem : RichEditItem { } public class SetDoubleParagraphSpacingItem : RichEditItem { }
	public class SetFloatingObjectBehindTextWrapTypeItem : RichEditItem { } public class SetFloatingObjectBottomCenterAlignmentItem : RichEditItem { }
	public class SetFloatingObjectBottomLeftAlignmentItem : RichEditItem { } public class SetFloatingObjectBottomRightAlignmentItem : RichEditItem { }
	public class SetFloatingObjectInFrontOfTextWrapTypeItem : RichEditItem { } public class SetFloatingObjectMiddleCenterAlignmentItem : RichEditItem { }
	public class SetFloatingObjectMiddleLeftAlignmentItem : RichEditItem { } public class SetFloatingObjectMiddleRightAlignmentItem : RichEditItem { }
	public class SetFloatingObjectSquareTextWrapTypeItem : RichEditItem { } public class SetFloatingObjectThroughTextWrapTypeItem : RichEditItem { }
	public class SetFloatingObjectTightTextWrapTypeItem : RichEditItem { } public class SetFloatingObjectTopAndBottomTextWrapTypeItem : RichEditItem { }
	public class SetFloatingObjectTopCenterAlignmentItem : RichEditItem { } public class SetFloatingObjectTopLeftAlignmentItem : RichEditItem { }
	public class SetFloatingObjectTopRightAlignmentItem : RichEditItem { } public class SetLandscapePageOrientationItem : RichEditItem { }
	public class SetModerateSectionPageMarginsItem : RichEditItem { } public class SetNarrowSectionPageMarginsItem : RichEditItem { }
	public class SetNormalSectionPageMarginsItem : RichEditItem { } public class SetParagraphHeadingLevelItem : RichEditItem { }
	public class SetPortraitPageOrientationItem : RichEditItem { } public class SetSectionLineNumberingContinuousItem : RichEditItem { }
	public class SetSectionLineNumberingNoneItem : RichEditItem { } public class SetSectionLineNumberingRestartNewPageItem : RichEditItem { }
	public class SetSectionLineNumberingRestartNewSectionItem : RichEditItem { } public class SetSectionOneColumnItem : RichEditItem { }
	public class SetSectionThreeColumnsItem : RichEditItem { } public class SetSectionTwoColumnsItem : RichEditItem { }
	public class SetSesquialteralParagraphSpacingItem : RichEditItem { } public class SetSingleParagraphSpacingItem : RichEditItem { }
	public class SetWideSectionPageMarginsItem : RichEditItem { } public class ShowAllFieldCodesItem : RichEditItem { } public class ShowAllFieldResultsItem : RichEditItem { }
	public class ShowColumnsSetupFormItem : RichEditItem { } public class ShowDeleteTableCellsFormItem : RichEditItem { } public class ShowEditStyleFormItem : RichEditItem { }
	public class ShowFontFormItem : RichEditItem { } public class ShowInsertTableCellsFormItem : RichEditItem { } public class ShowLineNumberingFormItem : RichEditItem { }
	public class ShowLineSpacingFormItem : RichEditItem { } public class ShowPageMarginsSetupFormItem : RichEditItem { } public class ShowParagraphFormItem : RichEditItem { }
	public class ShowSplitTableCellsForm : RichEditItem { } public class ShowTableOptionsFormItem : RichEditItem { } public class ShowTablePropertiesFormItem : RichEditItem { }
	public class SplitTableItem : RichEditItem { } public class SwitchToDraftViewItem : RichEditItem { } public class SwitchToPrintLayoutViewItem : RichEditItem { }
	public class SwitchToSimpleViewItem : RichEditItem { } public class ToggleBandedColumnItem : RichEditItem { } public class ToggleBandedRowsItem : RichEditItem { }
	public class ToggleBulletedListItem : RichEditItem { } public class ToggleDifferentFirstPageItem : RichEditItem { }
	public class ToggleDifferentOddAndEvenPagesItem : RichEditItem { } public class ToggleFirstColumnItem : RichEditItem { } public class ToggleFirstRowItem : RichEditItem { }
	public class ToggleFontBoldItem : RichEditItem { } public class ToggleFontDoubleStrikeoutItem : RichEditItem { } public class ToggleFontDoubleUnderlineItem : RichEditItem { }
	public class ToggleFontItalicItem : RichEditItem { } public class ToggleFontStrikeoutItem : RichEditItem { } public class ToggleFontSubscriptItem : RichEditItem { }
	public class ToggleFontSuperscriptItem : RichEditItem { } public class ToggleFontUnderlineItem : RichEditItem { } public class ToggleLastColumnItem : RichEditItem { }
	public class ToggleLastRowItem : RichEditItem { } public class ToggleLinkToPreviousItem : RichEditItem { } public class ToggleMultiLevelListItem : RichEditItem { }
	public class ToggleNumberingListItem : RichEditItem { } public class ToggleParagraphAlignmentCenterItem : RichEditItem { }
	public class ToggleParagraphAlignmentJustifyItem : RichEditItem { } public class ToggleParagraphAlignmentLeftItem : RichEditItem { }
	public class ToggleParagraphAlignmentRightItem : RichEditItem { } public class ToggleParagraphSuppressLineNumbersItem : RichEditItem { }
	public class ToggleShowHorizontalRulerItem : RichEditItem { } public class ToggleShowTableGridLinesItem : RichEditItem { }
	public class ToggleShowVerticalRulerItem : RichEditItem { } public class ToggleShowWhitespaceItem : RichEditItem { }
	public class ToggleTableAutoFitContentsItem : RichEditItem { } public class ToggleTableAutoFitItem : RichEditItem { }
	public class ToggleTableAutoFitWindowItem : RichEditItem { } public class ToggleTableCellsAllBordersItem : RichEditItem { }
	public class ToggleTableCellsBottomBorderItem : RichEditItem { } public class ToggleTableCellsBottomCenterAlignmentItem : RichEditItem { }
	public class ToggleTableCellsBottomLeftAlignmentItem : RichEditItem { } public class ToggleTableCellsBottomRightAlignmentItem : RichEditItem { }
	public class ToggleTableCellsInsideBorderItem : RichEditItem { } public class ToggleTableCellsInsideHorizontalBorderItem : RichEditItem { }
	public class ToggleTableCellsInsideVerticalBorderItem : RichEditItem { } public class ToggleTableCellsLeftBorderItem : RichEditItem { }
	public class ToggleTableCellsMiddleCenterAlignmentItem : RichEditItem { } public class ToggleTableCellsMiddleLeftAlignmentItem : RichEditItem { }
	public class ToggleTableCellsMiddleRightAlignmentItem : RichEditItem { } public class ToggleTableCellsOutsideBorderItem : RichEditItem { }
	public class ToggleTableCellsRightBorderItem : RichEditItem { } public class ToggleTableCellsTopBorderItem : RichEditItem { }
	public class ToggleTableCellsTopCenterAlignmentItem : RichEditItem { } public class ToggleTableCellsTopLeftAlignmentItem : RichEditItem { }
	public class ToggleTableCellsTopRightAlignmentItem : RichEditItem { } public class ToggleTableFixedColumnWidthItem : RichEditItem { }
	public class ToggleTextCaseItem : RichEditItem { } public class ToggleViewMergedDataItem : RichEditItem { } public class UndoItem : RichEditItem { }
	public class UnprotectDocumentItem : RichEditItem { } public class UpdateTableOfContentsItem : RichEditItem { } public class UpdateTableOfFiguresItem : RichEditItem { }
	public class ZoomInItem : RichEditItem { } public class ZoomOutItem : RichEditItem { }
}
