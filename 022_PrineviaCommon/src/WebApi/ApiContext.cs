/*
 * Wraps the HttpContext of one API call. The constructor parses command and parameters from the
 * request path, and the public methods write the response. Status helpers set the HTTP status code
 * and write an ApiResponse as JSON carrying the same number in Result. Result and BinaryResult
 * write raw JSON or bytes. Every writer first disables caching, and GetRequestData reads the
 * request body as text.
 */
using System;
using System.Drawing;
using System.IO;
using System.Web;

namespace Prinevia.Common.WebApi
{
    public class ApiContext
    {
        #region Fields

        private HttpContext fContext;
        private ApiCommandInfo fCommandInfo;

        #endregion

        #region Properties
        public ApiCommandInfo CommandInfo
        {
            get { return fCommandInfo; }
        }
        public bool HasParameters
        {
            get { return fCommandInfo.HasParameters; }
        }
        public string HttpRequestMethod
        {
            get { return fContext.Request.HttpMethod; }
        }


        #endregion

        #region Constructor

        public ApiContext(HttpContext context)
        {
            fContext = context;
            fCommandInfo = new ApiCommandInfo(fContext.Request);
        }

        #endregion

        #region CmdInfo parser

        public bool HasCommandName(string commandName)
        {
            return fCommandInfo.HasCommandName(commandName);
        }

        public bool HasParameter(string parameter)
        {
            return fCommandInfo.HasParameter(parameter);
        }

        #endregion

        #region Helpers

        /// <summary>
        /// Serialisation is left to SerializationFunctions.SerializeJSON; the content type is set
        /// before the body is written.
        /// </summary>
        private void WriteJSON(object data)
        {
            this.PreventCaching();
            fContext.Response.ContentType = "application/json";
            fContext.Response.Write(SerializationFunctions.SerializeJSON(data));
        }

        private void WriteBinary(byte[] data, string contentType)
        {
            this.PreventCaching();
            fContext.Response.ContentType = contentType;
            // Disposing the BinaryWriter also closes Response.OutputStream, so nothing more can be
            // written to this response afterwards.
            using (BinaryWriter writer = new BinaryWriter(fContext.Response.OutputStream))
            {
                writer.Write(data);
            }
        }

        /// <summary>
        /// PreventCaching runs again inside WriteJSON; the second call sets the same values.
        /// </summary>
        private void WriteApiResponse(int result, string message, object tag)
        {
            this.PreventCaching();
            ApiResponse apiResponse = new ApiResponse(result, message, tag);
            this.WriteJSON(apiResponse);
        }

        /// <summary>
        /// An expiry in the past, no-cache, no-store and revalidation by all caches together keep
        /// browsers and proxies from reusing the response.
        /// </summary>
        private void PreventCaching()
        {
            fContext.Response.Cache.SetExpires(DateTime.UtcNow.AddDays(-1));
            fContext.Response.Cache.SetValidUntilExpires(false);
            fContext.Response.Cache.SetRevalidation(HttpCacheRevalidation.AllCaches);
            fContext.Response.Cache.SetCacheability(HttpCacheability.NoCache);
            fContext.Response.Cache.SetNoStore();
        }
        #endregion

        #region Response

        // Common
        public void BadRequest(string message)
        {
            this.BadRequest(message, null);
        }
        /// <summary>
        /// The status code is set before any body is written, and it is also copied into the JSON
        /// Result so clients reading only the body see it.
        /// </summary>
        public void BadRequest(string message, object tag)
        {
            fContext.Response.StatusCode = (int)System.Net.HttpStatusCode.BadRequest;
            this.WriteApiResponse((int)System.Net.HttpStatusCode.BadRequest, message, tag);
        }

        public void NotFound(string message)
        {
            this.NotFound(message, null);
        }

        public void NotFound(string message, object tag)
        {
            fContext.Response.StatusCode = (int)System.Net.HttpStatusCode.NotFound;
            this.WriteApiResponse((int)System.Net.HttpStatusCode.NotFound, message, tag);
        }

        public void ServerError(string message)
        {
            this.ServerError(message, null);
        }

        public void ServerError(string message, object tag)
        {
            fContext.Response.StatusCode = (int)System.Net.HttpStatusCode.InternalServerError;
            this.WriteApiResponse((int)System.Net.HttpStatusCode.InternalServerError, message, tag);
        }

        /// <summary>
        /// The full exception text goes to the trace log, while the client gets only the fixed
        /// message.
        /// </summary>
        public void ServerError(Exception ex)
        {
            System.Diagnostics.Trace.TraceError(ex.ToString());
            this.ServerError("Fout tijdens verwerking");
        }

        public void Ok(string message)
        {
            this.Ok(message, null);
        }

        public void Ok(string message, object tag)
        {
            fContext.Response.StatusCode = 200;
            this.WriteApiResponse(200, message, tag);
        }

        // Result message
        public void Result(object data)
        {
            this.WriteJSON(data);
        }

        // Result message
        public void BinaryResult(byte[] data, string contentType)
        {
            this.WriteBinary(data, contentType);
        }

        /// <summary>
        /// Decodes data only to detect its format: JPEG, PNG, GIF and BMP map to their MIME types,
        /// and any other format answers 500 with a fixed message. The original bytes, not a
        /// re-encoded image, are sent. Bytes that are no image make Image.FromStream throw
        /// ArgumentException, which is not caught here.
        /// </summary>
        public void ImageResult(byte[] data)
        {
            string contentType = null;
  
            using (System.Drawing.Image image = System.Drawing.Image.FromStream(new MemoryStream(data)))
            {
                if (image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg)) contentType = "image/jpeg";
                if (image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Png)) contentType = "image/png";
                if (image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Gif)) contentType = "image/gif";
                if (image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Bmp)) contentType = "image/bmp";
            }
            if (string.IsNullOrEmpty(contentType))
            {
                this.ServerError("Onbekend image format.");
                return;
            }
            this.BinaryResult(data, contentType);
        }

        #endregion

        #region Request

        /// <summary>
        /// StreamReader detects the encoding and defaults to UTF-8. Disposing it closes
        /// Request.InputStream, so the body can be read this way only once.
        /// </summary>
        public string GetRequestData()
        {
            using (var reader = new System.IO.StreamReader(fContext.Request.InputStream))
            {
                return reader.ReadToEnd();
            }
        }

        #endregion


    }
}
