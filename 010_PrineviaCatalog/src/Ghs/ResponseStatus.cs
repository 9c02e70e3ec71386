/*
 * Error code and message of a service reply, plus four model classes that have no members.
 */
namespace Prinevia.Catalog.Ghs
{
    internal class ResponseStatus
    {
        public string ErrorCode { get; set; }
        public string Message { get; set; }
    }

    internal class UrgentMessageModel { }
    internal class TechnicalInfoModel { }
    internal class FilterValueModel { }
    internal class SetPartModel { }
}
