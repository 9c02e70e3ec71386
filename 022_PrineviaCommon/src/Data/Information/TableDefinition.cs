/*
 * Snapshots a table as its name, its column definitions, its rows as column-name dictionaries and
 * the names of tables it references. The snapshot is stored as a gzip-compressed BinaryFormatter
 * file. Save writes the whole object graph. Load reads it back through a binder that resolves only
 * a fixed set of types, so a file naming any other type fails with SerializationException.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;

namespace Prinevia.Common.Data.Information
{
	[Serializable]
	public class TableDefinition
	{
		public string Name { get; set; }
		public List<ColumnDefinition> Columns { get; set; }
		public List<Dictionary<string, object>> Rows { get; set; }
		public List<string> ReferencedTables { get; set; }		

		public static TableDefinition Load(string path)
		{
			FileStream fileStream = null;
			GZipStream gZipStream = null;
			TableDefinition tableDefinition = null;
			try
			{
				// FileMode.Open throws if the file is missing. The finally block disposes both
				// streams on success and on failure.
				fileStream = File.Open(path, FileMode.Open);
				gZipStream = new GZipStream(fileStream, CompressionMode.Decompress);
				var binaryFormatter = new BinaryFormatter();
				binaryFormatter.Binder = new TableDefinitionBinder();
				tableDefinition = (TableDefinition) binaryFormatter.Deserialize(gZipStream);
				return tableDefinition;
			}
			finally
			{
				if (gZipStream != null)
					gZipStream.Dispose();
				if (fileStream != null)
					fileStream.Dispose();
			}
		}

		public void Save(string path)
		{
			FileStream fileStream = null;
			GZipStream gZipStream = null;
			try
			{
				// FileMode.Create replaces an existing file of that name.
				fileStream = File.Open(path, FileMode.Create);
				gZipStream = new GZipStream(fileStream, CompressionMode.Compress);
				var binaryFormatter = new BinaryFormatter();
				binaryFormatter.Serialize(gZipStream, this);
			}
            finally
			{
				// The gzip stream is disposed first so it flushes its last compressed block into
				// the file before the file stream closes.
				if (gZipStream != null)
					gZipStream.Dispose();
				if (fileStream != null)
					fileStream.Dispose();
			}
		}

		/// <summary>
		/// Called for every type named in the stream; returning a type lets deserialization
		/// continue, and throwing stops it.
		/// </summary>
		private sealed class TableDefinitionBinder : SerializationBinder
		{
			/// <summary>
			/// The two definition classes plus the primitive and common value types that row cells
			/// can hold.
			/// </summary>
			private static readonly HashSet<Type> AllowedTypes = new HashSet<Type>
			{
				typeof(TableDefinition), typeof(ColumnDefinition), typeof(object), typeof(string),
				typeof(bool), typeof(byte), typeof(sbyte), typeof(char), typeof(short), typeof(ushort),
				typeof(int), typeof(uint), typeof(long), typeof(ulong), typeof(float), typeof(double),
				typeof(decimal), typeof(DateTime), typeof(DateTimeOffset), typeof(TimeSpan), typeof(Guid),
				typeof(DBNull)
			};

			private static readonly HashSet<Type> AllowedGenericTypes = new HashSet<Type>
			{
				typeof(List<>), typeof(Dictionary<,>), typeof(KeyValuePair<,>), typeof(Nullable<>)
			};

			public override Type BindToType(string assemblyName, string typeName)
			{
				// With throwOnError false, an unknown name gives null, which is then reported as a
				// SerializationException.
				var type = Type.GetType(string.Format("{0}, {1}", typeName, assemblyName), false);
				if (type == null || !IsAllowed(type))
					throw new SerializationException(string.Format("Type '{0}' is not allowed in a table definition file.", typeName));
				return type;
			}

			private static bool IsAllowed(Type type)
			{
				// Checks recursively: an array by its element type, a generic type by its
				// definition and every type argument. For example, Dictionary<string, object>
				// passes, while List<Stream> fails on Stream.
				if (type.IsArray)
					return IsAllowed(type.GetElementType());
				if (type.IsGenericType)
					return (AllowedGenericTypes.Contains(type.GetGenericTypeDefinition()) || IsEqualityComparer(type))
						&& type.GetGenericArguments().All(IsAllowed);
				return AllowedTypes.Contains(type) || IsEqualityComparer(type);
			}

			private static bool IsEqualityComparer(Type type)
			{
				// Accepts comparers from the core library assembly, since a Dictionary serializes
				// its comparer along with its entries.
				return type.Assembly == typeof(object).Assembly && typeof(IEqualityComparer).IsAssignableFrom(type);
			}
		}
	}
}
