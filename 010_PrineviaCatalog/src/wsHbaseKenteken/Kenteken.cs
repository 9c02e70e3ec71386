/*
 * SOAP client with a single call, which sends a plate string and returns the service's string
 * reply. Its endpoint URL is read from application settings in the constructor.
 */
using System.Web.Services;
using System.Web.Services.Protocols;

namespace Prinevia.Catalog.wsHbaseKenteken
{
    /// <summary>SOAP client of the licence plate service (only the operation the catalogue calls).</summary>
    [WebServiceBinding(Name = "KentekenSoap", Namespace = "http://tempuri.org/")]
    public partial class Kenteken : SoapHttpClientProtocol
    {
        public Kenteken()
        {
            this.Url = Properties.Settings.Default.Prinevia_Catalog_wsHbaseKenteken_Kenteken;
        }

        [SoapDocumentMethod("http://tempuri.org/ReturnHbaseKode", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/")]
        public string ReturnHbaseKode(string kenteken)
        {
            // Invoke returns the reply's values as an object array, and element 0 is the return
            // value, cast to string here.
            return (string)this.Invoke("ReturnHbaseKode", new object[] { kenteken })[0];
        }
    }
}
