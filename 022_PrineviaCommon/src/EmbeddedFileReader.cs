/*
 * Reads a text resource embedded in this assembly, named by its full manifest resource name at
 * construction, and returns it as one string.
 */
using System.IO;
using System.Reflection;

namespace Prinevia.Common
{
    public class EmbeddedFileReader
    {
        string _fileName;

        public EmbeddedFileReader(string fileName)
        {
            _fileName = fileName;
        }

        public string ReadAllText()
        {
            Assembly assembly = Assembly.GetExecutingAssembly();
            // An unknown name yields a null stream, which the StreamReader constructor rejects.
            Stream stream = assembly.GetManifestResourceStream(_fileName);

            using (StreamReader reader = new StreamReader(stream))
            {
                return reader.ReadToEnd();
            }
        }
    }
}
