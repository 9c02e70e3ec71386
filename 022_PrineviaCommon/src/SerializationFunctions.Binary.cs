/*
 * Converts objects to and from byte arrays with BinaryFormatter through an in-memory stream.
 * Failures are written to Trace as errors and returned as null or default(T) rather than thrown,
 * so callers must check the result.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;

namespace Prinevia.Common {
    public partial class SerializationFunctions {

        public static byte[] SerializeByteArray(object o) {
            if (o == null) return null;

            var bf = new BinaryFormatter();
            var ms = new MemoryStream();
            try {
                bf.Serialize(ms, o);

            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
                return null;
            }
            return ms.ToArray();
        }

        /// <summary>
        /// Follows the same steps as the object overload; an object[] argument binds here, and the
        /// whole array is serialized as one graph.
        /// </summary>
        public static byte[] SerializeByteArray(object[] o) {
            if (o == null) return null;

            var bf = new BinaryFormatter();
            var ms = new MemoryStream();
            try {
                bf.Serialize(ms, o);

            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
                return null;
            }
            return ms.ToArray();
        }



        public static T DeserializeByteArray<T>(byte[] bytes) {
            var memStream = new MemoryStream();
            var binForm = new BinaryFormatter();
            // bytes must not be null: its Length is read outside the try, so a null array throws
            // instead of returning default(T).
            memStream.Write(bytes, 0, bytes.Length);
            // Write leaves the position at the end, so the stream must be rewound or Deserialize
            // would find nothing to read.
            memStream.Seek(0, SeekOrigin.Begin);

            try {
                // A failed cast, when the stored object is not a T, is caught too and yields
                // default(T).
                return (T)binForm.Deserialize(memStream);
            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
                return default(T);
            }
        }
    }
}
