/*
 * XML helpers built on XmlSerializer. They turn an object into a string, an XmlDocument, or a
 * fragment with no declaration or namespaces, and turn a string or document back into T. Output
 * uses the object's runtime type and input uses T. Deserialization catches exceptions: empty input
 * or any failure gives default(T), and the failure text is written to exMessage.
 */
using System;
using System.IO;
using System.Text;
using System.Xml;
using System.Xml.Serialization;

namespace Prinevia.Common {
    public partial class SerializationFunctions {

        /// <summary>
        /// A StringWriter reports UTF-16, so the declaration says utf-16. A null o throws at
        /// GetType.
        /// </summary>
        public static string SerializeXML(object o) {
            using (var writer = new StringWriter()) {
                var serializer = new XmlSerializer(o.GetType());
                serializer.Serialize(writer, o);
                return writer.ToString();
            }
        }

        public static string SerializeXML(object o, Encoding enc) {
            var serializer = new XmlSerializer(o.GetType());
            var stream = new MemoryStream();
            var writer = new StreamWriter(stream, enc);

            serializer.Serialize(writer, o);

            stream.Position = 0;

            return new StreamReader(stream, enc).ReadToEnd();
        }


        public static XmlDocument SerializeXMLtoDocument(object o) {
            var doc = new XmlDocument();
            var xml = SerializeXML(o);
            // LoadXml throws on an empty string, so that case returns an empty document instead.
            if (!String.IsNullOrEmpty(xml)) {
                doc.LoadXml(xml);
            }
            return doc;
        }


        public static T DeserializeXML<T>(string xml) {
            string exMessage = string.Empty;
            return DeserializeXML<T>(xml, ref exMessage);
        }

        public static T DeserializeXML<T>(string xml, ref string exMessage) {
            // Null or empty input returns default(T) and leaves exMessage unchanged.
            if (String.IsNullOrEmpty(xml)) return default(T);

            var serializer = new XmlSerializer(typeof(T));

            using (StringReader reader = new StringReader(xml)) {
                try {
                    return (T)serializer.Deserialize(reader);
                } catch (Exception ex) {
                    // XmlSerializer's own message is usually general, for example "There is an
                    // error in XML document (1, 2).", and the real cause is in InnerException,
                    // which formats as empty when null.
                    exMessage = string.Format("{0}: {1}", ex.Message, ex.InnerException);
                    return default(T);
                }
            }
        }

        public static T DeserializeXML<T>(XmlDocument xml, ref string exMessage) {
            if (xml == null) return default(T);

            // OuterXml gives the whole document, including any declaration, as a string, which
            // then goes through the string overload.
            return DeserializeXML<T>(xml.OuterXml, ref exMessage);
        }

        public static string ToXmlFragment(object item) {
            var ns = new XmlSerializerNamespaces();
            // Mapping an empty prefix to an empty namespace stops XmlSerializer from adding the
            // xsi and xsd declarations.
            ns.Add("", "");

            var ser = new XmlSerializer(item.GetType());

            string xml = null;
            var ms = new MemoryStream();
            var XTW = new XmlTextWriter(ms, Encoding.UTF8) {
                Formatting = Formatting.Indented,
                Indentation = 2
            };

            ser.Serialize(XTW, item, ns);

            ms.Position = 0;
            // StreamReader detects the UTF-8 byte order mark that Encoding.UTF8 writes and drops
            // it, so the text starts at the declaration.
            var sr = new StreamReader(ms);
            xml = sr.ReadToEnd();

            // The serializer writes a declaration first. Everything after its closing ?> is kept,
            // and TrimStart removes the newline that indenting leaves behind.
            int at = xml.IndexOf("?>");
            return xml.Substring(at + 2).TrimStart();
        }


    }
}
