/*
 * Converts objects to and from JSON text with JavaScriptSerializer, and passes that text through
 * StringFunctions.Codeer and Decodeer for the coded variants. Errors are traced and returned as
 * null or default(T).
 */
using System;
using System.Diagnostics;
using System.Web.Script.Serialization;

namespace Prinevia.Common {
    public partial class SerializationFunctions {
        public static string SerializeJSON(object o) {
            var js = new JavaScriptSerializer();
            try {
                return js.Serialize(o);

            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
                return null;
            }
        }

        /// <summary>
        /// Pairs with DeserializeCodedJson, which runs the same two steps in reverse order.
        /// </summary>
        public static string GetCodedJson(object o) {
            return StringFunctions.Codeer(SerializeJSON(o));
        }


        public static T DeserializeCodedJson<T>(string codedJson) {
            return DeserializeJSON<T>(StringFunctions.Decodeer(codedJson));
        }



        /// <summary>
        /// The params arguments are serialized together as one JSON array, which
        /// GetObjectsFromCodedJsonArray reads back.
        /// </summary>
        public static string GetCodedJsonArray(params object[] args) {
            return StringFunctions.Codeer(SerializeJSON(args));
        }

        public static object[] GetObjectsFromCodedJsonArray(string codedJson) {
            // Elements come back in JavaScriptSerializer's generic forms, such as dictionaries for
            // JSON objects, and not as their original types.
            return DeserializeJSON<object[]>(StringFunctions.Decodeer(codedJson));
        }

        public static T DeserializeJSON<T>(string json) {

            var js = new JavaScriptSerializer();
            try {
                return js.Deserialize<T>(json);
            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
                return default(T);
            }

        }
    }
}
