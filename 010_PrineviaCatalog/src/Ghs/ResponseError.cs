/*
 * One error, given as a code, a field name and a message.
 */
namespace Prinevia.Catalog.Ghs
{
    internal class ResponseError
    {
        public string ErrorCode { get; set; }
        public string FieldName { get; set; }
        public string Message { get; set; }
    }
}
