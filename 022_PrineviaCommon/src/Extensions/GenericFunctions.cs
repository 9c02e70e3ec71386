/*
 * Extension helpers that turn any object into JSON or XML text, returning null for a null input.
 */
using System.IO;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;

namespace Prinevia.Common.Extensions
{
    public static class GenericFunctions
    {
        public static string SerializeJson<T>(this T input)
        {
            if (input == null) return null;

            using (var ms = new MemoryStream()) {
                // The serializer uses the declared type T, unlike SerializeXml, which uses the
                // runtime type of the input.
                var serializer = new DataContractJsonSerializer(typeof(T));
                serializer.WriteObject(ms, input);

                // The stream is rewound so the reader starts at the first written byte.
                ms.Position = 0;
                using (var sr = new StreamReader(ms)) {
                    return sr.ReadToEnd();
                }
            }
        }

        public static string SerializeXml<T>(this T input, XmlSerializer serializer = null)
        {
            if (input == null) return null;

            using (var sw = new StringWriter()) {
                if (serializer == null)
                    serializer = new XmlSerializer(input.GetType());

                serializer.Serialize(sw, input);
                return sw.ToString();
            }
        }
    }
}
