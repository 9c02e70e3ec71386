/*
 * Pairs an error code with a message. A new instance means NoError with an empty message, which is
 * what CatalogFactory checks to keep the real backend.
 */
namespace Prinevia.Catalog
{
    public class ErrorModel
    {
        public ErrorKind ErrorCode { get; set; }
        public string ErrorMessage { get; set; }

        public ErrorModel()
        {
            this.ErrorCode = ErrorKind.NoError;
            this.ErrorMessage = string.Empty;
        }
    }
}
