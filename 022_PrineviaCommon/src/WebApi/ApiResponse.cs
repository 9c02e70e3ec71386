/*
 * JSON body for status replies: Result holds a numeric code, which ApiContext fills with the HTTP
 * status, Message the text and Tag optional extra data. The parameterless constructor lets
 * serializers create an empty instance.
 */
namespace Prinevia.Common.WebApi
{
    public class ApiResponse
    {
        public int Result { get; set; }
        public string Message { get; set; }
        public object Tag { get; set; }

        public ApiResponse() { }
        public ApiResponse(int result, string message)
        {
            this.Result = result;
            this.Message = message;
        }
        public ApiResponse(int result, string message, object tag)
        {
            this.Result = result;
            this.Message = message;
            this.Tag = tag;
        }
    }
}
