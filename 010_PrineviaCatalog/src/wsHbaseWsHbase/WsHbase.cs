/*
 * SOAP client for the parts catalogue service. Each method passes its arguments by position to
 * Invoke as a document-style call and casts the first returned value to a DataSet. The endpoint
 * comes from application settings in the constructor and can be changed later through Url.
 * Parameter lists grow from none in CarBrandExt to five in ArtVerknPrio, and every call after the
 * first takes the merk string first.
 */
using System.Data;
using System.Web.Services;
using System.Web.Services.Protocols;

namespace Prinevia.Catalog.wsHbaseWsHbase
{
    /// <summary>SOAP client of the parts catalogue service (only the operations the catalogue calls).</summary>
    [WebServiceBinding(Name = "WsHbaseSoap", Namespace = Ns)]
    public partial class WsHbase : SoapHttpClientProtocol
    {
        /// <summary>
        /// One constant serves the binding, every SOAP action and the request and response
        /// namespaces, so changing it moves all of them together.
        /// </summary>
        const string Ns = "http://tempuri.org/";

        public WsHbase()
        {
            this.Url = Properties.Settings.Default.Prinevia_Catalog_wsHbaseWsHbase_WsHbase;
        }

        /// <summary>
        /// The SOAP action is Ns followed by the operation name, which is the same name passed to
        /// Invoke.
        /// </summary>
        [SoapDocumentMethod(Ns + "CarBrandExt", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet CarBrandExt()
        {
            return (DataSet)this.Invoke("CarBrandExt", new object[0])[0];
        }

        [SoapDocumentMethod(Ns + "CarModel", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet CarModel(string merk)
        {
            return (DataSet)this.Invoke("CarModel", new object[] { merk })[0];
        }

        [SoapDocumentMethod(Ns + "CarType", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet CarType(string merk, int model)
        {
            return (DataSet)this.Invoke("CarType", new object[] { merk, model })[0];
        }

        [SoapDocumentMethod(Ns + "CarTypeDescription", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet CarTypeDescription(string merk, int type)
        {
            return (DataSet)this.Invoke("CarTypeDescription", new object[] { merk, type })[0];
        }

        [SoapDocumentMethod(Ns + "MainGroupDescriptions", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet MainGroupDescriptions(string merk, int type, int hoofdgroep)
        {
            return (DataSet)this.Invoke("MainGroupDescriptions", new object[] { merk, type, hoofdgroep })[0];
        }

        [SoapDocumentMethod(Ns + "SecondairySubgroep", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet SecondairySubgroep(string merk, int type)
        {
            return (DataSet)this.Invoke("SecondairySubgroep", new object[] { merk, type })[0];
        }

        [SoapDocumentMethod(Ns + "ArtVerknPrio", RequestNamespace = Ns, ResponseNamespace = Ns)]
        public DataSet ArtVerknPrio(string merk, int type, int subgroep, int debiteurnr, int grossierId)
        {
            // The arguments must stay in the service's parameter order, because Invoke matches
            // them by position and not by name.
            return (DataSet)this.Invoke("ArtVerknPrio", new object[] { merk, type, subgroep, debiteurnr, grossierId })[0];
        }
    }
}
