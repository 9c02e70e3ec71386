/*
 * Describes a document by URL, text, language and original file name.
 */
namespace Prinevia.Catalog.Ghs
{
    internal class DocumentModel
    {
        public string Url { get; set; }
        public string Text { get; set; }
        public string Language { get; set; }
        public string OriginalFileName { get; set; }
    }
}
