// Tests of part 022 PrineviaCommon.
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Web;
using Prinevia.Common;
using Prinevia.Common.Data;
using Prinevia.Common.Data.Information;
using Prinevia.Common.Data.Mappers;
using Prinevia.Common.Data.Poco;
using Prinevia.Common.Diagnostics;
using Prinevia.Common.Imaging;
using Prinevia.Common.Setup;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// xUnit shares one SqlServerFixture across this class, so both tests use the same database.
    /// Every table and sequence they create has a name starting with T022.
    /// </summary>
    public class P022_Common_Database : IClassFixture<SqlServerFixture>
    {
        private readonly string cs;

        public P022_Common_Database(SqlServerFixture sql) { cs = sql.ConnectionString; }

        [Fact]
        public void J022_1_SessionSequenceTransactionAndLegacyContext()
        {
            using (var factory = new SqlSessionFactory(cs))
            {
                using (var s = factory.OpenSession())
                {
                    // Values per sequence name persist. 1 and 2 are issued and kept, and 3 is
                    // issued inside the transaction and rolled back. A new session therefore
                    // issues 3 again, and the stored value then reads 3.
                    var seq = new Sequence(s, "T022-1");
                    Assert.Equal(1, seq.GetNext());
                    Assert.Equal(2, seq.GetNext());
                    s.BeginTransaction();
                    Assert.Equal(3, seq.GetNext());
                    s.Transaction.Rollback();
                }
                using (var s = factory.OpenSession())
                    Assert.Equal(3, new Sequence(s, "T022-1").GetNext());
            }
            // The value is read through a separate context built from the connection string, after
            // the factory is disposed, to show that 3 was committed.
            Assert.Equal(3, new DisconnectedDataContext(cs).GetFirstDataRow("SELECT SequenceValue FROM Sequences WHERE SequenceName = @p0", "T022-1")[0]);
            var credentials = new DatabaseCredentials(cs);
            credentials.Validate();
            Assert.True(credentials.IsValid);
        }

        [Fact]
        public void J022_2_TableDefinitionSortAndSaveLoad()
        {
            using (var s = new SqlSessionFactory(cs).OpenSession())
            {
                // The foreign key from T022Order to T022Klant is what ReferencedTables and the
                // dependency sort below are expected to report.
                s.ExecuteNonQuery("CREATE TABLE T022Klant (kl_Id int NOT NULL, CONSTRAINT PK_T022Klant PRIMARY KEY (kl_Id))");
                s.ExecuteNonQuery("CREATE TABLE T022Order (or_Id int NOT NULL, or_KlantId int NOT NULL, or_Tekst nvarchar(20) NULL, CONSTRAINT PK_T022Order PRIMARY KEY (or_Id), CONSTRAINT FK_T022Order FOREIGN KEY (or_KlantId) REFERENCES T022Klant (kl_Id))");
                s.ExecuteNonQuery("INSERT INTO T022Klant (kl_Id) VALUES (@p0)", 7);
                s.ExecuteNonQuery("INSERT INTO T022Order (or_Id, or_KlantId) VALUES (@p0, @p1)", 1, 7);
                var def = new TableExplorer(s.Connection, "T022Order").GetTableDefinition();
                Assert.Equal(new[] { "or_Id", "or_KlantId", "or_Tekst" }, def.Columns.Select(c => c.ColumnName));
                // IsPrimaryKey is an int flag: 1 for the key column and 0 for the others.
                Assert.Equal(new[] { 1, 0, 0 }, def.Columns.Select(c => c.IsPrimaryKey));
                // A database NULL appears in Rows as null, not as DBNull.Value, and it is still
                // null after Save and Load.
                Assert.Null(def.Rows.Single()["or_Tekst"]);
                Assert.Equal(new[] { "T022Klant" }, def.ReferencedTables);
                // The input lists the dependent table first, and the sort puts the table it
                // references ahead of it.
                Assert.Equal(new[] { "T022Klant", "T022Order" }, new TableSorter(s.Connection, new List<string> { "T022Order", "T022Klant" }).SortByDependencies());
                var file = Path.GetTempFileName();
                // The definition makes a round trip through a temporary file; the int 7 and the
                // column's type name come back from it.
                def.Save(file);
                var back = TableDefinition.Load(file);
                File.Delete(file);
                Assert.Equal(7, back.Rows[0]["or_KlantId"]);
                Assert.Null(back.Rows[0]["or_Tekst"]);
                Assert.Equal("nvarchar", back.Columns[2].DataType);
                // A table name that carries a second statement is rejected with ArgumentException.
                Assert.Throws<ArgumentException>(() => new TableExplorer(s.Connection, "T022Order; DROP TABLE T022Klant").GetRows());
            }
        }
    }

    public class P022_Common
    {
        [Fact]
        public void J022_3_PlateFormatAndImage()
        {
            // Format upper-cases the letters and puts dashes between runs: 12, abc, 3 become
            // 12-ABC-3. 1234-AB is split into pairs as 12-34-AB.
            Assert.Equal("12-ABC-3", KentekenFunctions.Format("12abc3"));
            Assert.Equal("12-34-AB", KentekenFunctions.Format("1234-AB"));
            // BareFormat drops the dashes and the "!" and upper-cases the rest.
            Assert.Equal("12ABC3", KentekenFunctions.BareFormat("12-abc-3!"));
            // A width of 400 gives a 400 × 85 image. With a width of 0, the Auto kind gives the
            // same size as Euro_Lang for this plate.
            using (var img = KentekenFunctions.KentekenImage(KentekenPlaatProperties.KentekenSoort.Auto, "12ABC3", 0, 400))
                Assert.Equal(new Size(400, 85), img.Size);
            using (var img = KentekenFunctions.KentekenImage(KentekenPlaatProperties.KentekenSoort.Auto, "12ABC3", 0, 0))
                Assert.Equal(KentekenFunctions.KentekenImage(KentekenPlaatProperties.KentekenSoort.Euro_Lang, "12ABC3", 0, 0).Size, img.Size);
            // A single-run plate has no dash to split the two rows of the square and motor kinds on.
            foreach (var soort in new[] { KentekenPlaatProperties.KentekenSoort.Euro_Rechthoekig, KentekenPlaatProperties.KentekenSoort.Euro_Motor })
                using (var img = KentekenFunctions.KentekenImage(soort, "12345", 0, 0))
                    Assert.Equal(KentekenPlaatProperties.GetProperties(soort).Breedte, img.Width);
        }

        [Fact]
        public void J022_4_TyreLabelNeedsBothClasses()
        {
            // Two non-empty classes give a label 300 wide. An empty second class gives null
            // instead of an image.
            using (var img = BandenlabelFunctions.BandenLabelImage("B", "C", 2, 71, 300))
                Assert.Equal(300, img.Width);
            Assert.Null(BandenlabelFunctions.BandenLabelImage("B", "", 2, 71, 300));
            // Format writes the last two arguments in swapped order: the arguments 2, 71 come out
            // as 71-2.
            Assert.Equal("B-C-71-2", BandenlabelFunctions.Format("B", "C", 2, 71));
        }

        [Fact]
        public void J022_5_PictureFromUrlResizedCroppedAndScaled()
        {
            var file = Path.GetTempFileName();
            using (var bm = new Bitmap(800, 600)) bm.Save(file, System.Drawing.Imaging.ImageFormat.Png);
            // The local file is read through a file URI, so the URL path of the code runs without
            // a network.
            using (var bm = ImageFunctions.GetImageUrlAsBitmap(new Uri(file).AbsoluteUri, 5000))
            {
                Assert.Equal(new Size(800, 600), bm.Size);
                // Resizing by width alone keeps the 4:3 ratio: 800 × 600 at width 200 gives 200 ×
                // 150.
                Assert.Equal(new Size(200, 150), ImageFunctions.ResizeImage(bm, 200).Size);
                // Within a 400 × 400 bound the image fits as 400 × 300. The overload with the
                // extra flags returns the whole 400 × 400 box instead.
                Assert.Equal(new Size(400, 300), ImageFunctions.ResizeImage(bm, 400, 400).Size);
                Assert.Equal(new Size(400, 400), ImageFunctions.ResizeImage(bm, 400, 400, true, "", true).Size);
                // Fixed mode returns exactly the requested 300 × 300 size.
                Assert.Equal(new Size(300, 300), new PictureScaler(bm, new SizeF(300, 300), PictureScaleMode.Fixed, ContentAlignment.TopLeft, Color.Transparent).GetScaledImage().Size);
            }
            File.Delete(file);
            // Once the file is gone, the call gives null rather than throwing.
            Assert.Null(ImageFunctions.GetImageUrlAsBitmap(new Uri(file).AbsoluteUri, 5000));
        }

        [Fact]
        public void J022_6_ZipJsonCryptoAndHmacRoundTrips()
        {
            var text = "Kenteken 12-ABC-3";
            // Each pair of calls must give back what went in. The DataSet below holds the
            // non-ASCII ë, which checks that the encoding keeps it.
            Assert.Equal(text, ZipFunctions.DecompressString(ZipFunctions.CompressString(text)));
            var item = new CommandAndValue { Command = "ZOEK", Parameter = text };
            Assert.Equal(text, SerializationFunctions.DeserializeJSON<CommandAndValue>(SerializationFunctions.SerializeJSON(item)).Parameter);
            Assert.Equal("ZOEK", SerializationFunctions.DeserializeXML<CommandAndValue>(SerializationFunctions.SerializeXML(item)).Command);
            Assert.Equal(text, SerializationFunctions.DeserializeByteArray<string>(SerializationFunctions.SerializeByteArray(text)));
            Assert.Equal(text, CryptoFunctions.DecryptFromUrl(CryptoFunctions.EncryptToUrl(text)));
            // The signature checks out against the same key and fails against any other key.
            var sig = HmacFunctions.GetSignature(text, "geheim");
            Assert.True(HmacFunctions.ValidateSignature(text, "geheim", sig));
            Assert.False(HmacFunctions.ValidateSignature(text, "anders", sig));
            Assert.Equal("4", StringFunctions.HaalParameter("aantal", "artikel=A1;aantal=4;"));
            // Keys are matched whole: "nummer" must not match the end of "artikelnummer".
            Assert.Equal("4", StringFunctions.HaalParameter("nummer", "artikelnummer=A1;nummer=4;"));
            var ds = new DataSet();
            ds.Tables.Add("T").Columns.Add("Merk");
            ds.Tables[0].Rows.Add("Citroën");
            Assert.Equal("Citroën", ZipFunctions.DecompressDataset(ZipFunctions.CompressDataset(ds)).Tables["T"].Rows[0][0]);
        }

        [Fact]
        public void J022_7_DebugLogGoesToTraceListenersAndMailFailureIsSwallowed()
        {
            // The listener is added to the global Trace.Listeners, so it is removed in finally to
            // keep it from catching the output of other tests.
            var listener = new TextWriterTraceListener(new StringWriter());
            Trace.Listeners.Add(listener);
            try
            {
                DebugWriter.Instance.WriteLine("order {0}", 1001);
                listener.Flush();
                // The arguments are formatted into the line, so 1001 replaces {0}.
                Assert.EndsWith("order 1001", listener.Writer.ToString().Trim());
                // The argument "{x}" contains braces but comes out unchanged, and the calling
                // method's name is appended after "from".
                DebugWriter.Instance.WriteLineWithCaller("klant {0}", "{x}");
                listener.Flush();
                Assert.Contains("klant {x} from J022_7_DebugLogGoesToTraceListenersAndMailFailureIsSwallowed", listener.Writer.ToString());
            }
            finally { Trace.Listeners.Remove(listener); }
            // As the test name requires, Log must return without throwing when sending to this
            // host fails.
            MailWriter.Instance.Host = "127.0.0.1";
            MailWriter.Instance.Log("not delivered {0}", 1);
        }

        [Fact]
        public void J022_8_InstallationInfoInRegistryAndDevModeLengthChecks()
        {
            // Registration is stored under company and product. The product name is for tests
            // only, and the same name with an x added finds nothing.
            var manager = new RegistryInstallationManager();
            var product = "T022-Test";
            manager.Register(new InstallationInfo { Company = "Prinevia", ProductName = product, ProductVersion = "2.1", SetupPath = Path.GetTempPath() });
            Assert.Equal("2.1", manager.GetInstallationInfo("Prinevia", product).ProductVersion);
            Assert.Null(manager.GetInstallationInfo("Prinevia", product + "x"));
            // Registering without a version and a setup path is rejected with ArgumentException.
            Assert.Throws<ArgumentException>(() => manager.Register(new InstallationInfo { Company = "Prinevia", ProductName = product }));
            var settings = new System.Drawing.Printing.PrinterSettings();
            // Device mode data of 10 bytes and of 300 bytes are both rejected.
            Assert.Throws<ArgumentException>(() => Prinevia.Common.Printing.PrinterSettingsExtensions.SetDevModeData(settings, new byte[10]));
            Assert.Throws<ArgumentException>(() => Prinevia.Common.Printing.PrinterSettingsExtensions.SetDevModeData(settings, new byte[300]));
        }

        [Fact]
        public void J022_9_ApiContextAnswersJson()
        {
            var output = new StringWriter();
            // SimpleWorkerRequest builds a request for the api.ashx path without a web server, and
            // the StringWriter collects the response body.
            var context = new HttpContext(new System.Web.Hosting.SimpleWorkerRequest("/", Path.GetTempPath(), "api.ashx/kenteken/12ABC3", "", output));
            var api = new Prinevia.Common.WebApi.ApiContext(context);
            // Command names match regardless of case: the path holds kenteken and the check uses
            // KENTEKEN.
            Assert.True(api.HasCommandName("KENTEKEN"));
            Assert.True(api.HasParameter("12ABC3"));
            api.NotFound("Onbekend");
            context.Response.Flush();
            Assert.Equal(404, context.Response.StatusCode);
            // NotFound sets status 404 and writes a JSON body with the code, the message and a
            // null Tag.
            Assert.EndsWith("{\"Result\":404,\"Message\":\"Onbekend\",\"Tag\":null}", output.ToString());
        }

        /// <summary>
        /// The defaults "x" and 5 show that a DBNull column overwrites a property, with null or 0,
        /// rather than leaving its default.
        /// </summary>
        private class Row
        {
            public string Naam { get; set; } = "x";
            public byte? Precisie { get; set; }
            public short Radix { get; set; } = 5;
            public int Aantal { get; set; }
        }

        [Fact]
        public void DataReaderMapperMapsColumnsByNameConvertsNumbersAndNulls()
        {
            var table = new DataTable();
            table.Columns.Add("NAAM", typeof(string));
            table.Columns.Add("precisie", typeof(int));
            table.Columns.Add("Radix", typeof(int));
            table.Columns.Add("Onbekend", typeof(int));
            table.Rows.Add(DBNull.Value, 10, DBNull.Value, 1);
            table.Rows.Add("b", DBNull.Value, 2, 2);
            using (var reader = table.CreateDataReader())
            {
                // One mapper is made for the reader and reused for each row; MapToObject maps the
                // row the reader is on.
                var mapper = new DataReaderMapper(reader);
                reader.Read();
                var first = mapper.MapToObject<Row>();
                // Column names match without regard to case (NAAM, precisie), and int is narrowed
                // to byte? and to short. The column Onbekend has no property and is ignored.
                Assert.Equal(((string)null, (byte?)10, (short)0), (first.Naam, first.Precisie, first.Radix));
                reader.Read();
                var second = mapper.MapToObject<Row>();
                // Aantal has no column and stays 0.
                Assert.Equal(("b", (byte?)null, (short)2, 0), (second.Naam, second.Precisie, second.Radix, second.Aantal));
                // MapToDictionary is keyed by the column's own name and gives null for DBNull.
                Assert.Null(mapper.MapToDictionary()["precisie"]);
            }
        }

        private class Entity
        {
            [PrimaryKey] public int Id { get; set; }
            [Ignore] public string Scratch { get; set; }
        }

        [Fact]
        public void PocoColumnInfoReadsMarkersAndWrapsFailures()
        {
            // The markers are read from the attributes on each property, and Ignore does not make
            // a property a primary key.
            Assert.True(new ColumnInfo(typeof(Entity).GetProperty("Id")).IsPrimaryKey);
            Assert.True(new ColumnInfo(typeof(Entity).GetProperty("Scratch")).Ignore);
            Assert.False(new ColumnInfo(typeof(Entity).GetProperty("Scratch")).IsPrimaryKey);
            // A null property is wrapped in PocoMappingException with a fixed message.
            Assert.Equal("Error reading column information", Assert.Throws<PocoMappingException>(() => new ColumnInfo(null)).Message);
        }

        [Fact]
        public void IsNullOrDefaultExtensionAndTableDefinitionTypeWhitelist()
        {
            // IsNullOrDefault is true for null and for a type's default value, such as Guid.Empty.
            Assert.True(Guid.Empty.IsNullOrDefault());
            Assert.True(((string)null).IsNullOrDefault());
            Assert.False(7.IsNullOrDefault());
            var file = Path.GetTempFileName();
            // Save accepts a Version value, but Load rejects that type with
            // SerializationException, so only the types Load allows survive a round trip.
            new TableDefinition { Name = "x", Rows = new List<Dictionary<string, object>> { new Dictionary<string, object> { ["v"] = new Version(1, 2) } } }.Save(file);
            Assert.Throws<SerializationException>(() => TableDefinition.Load(file));
            File.Delete(file);
        }
    }
}
