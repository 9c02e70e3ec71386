/*
 * Holds arts_ values that mirror many of ArtikelStam's art_ fields, chosen per article group, and
 * loads them from the ArtikelStandaard table. GetByArtikelgroep runs the query and hands the
 * current row to GetArtikelStandaard, which maps it into a new object through DataReaderMapper.
 * Unlike most models here, the properties are not virtual and there is no constructor, so strings
 * stay null unless mapped.
 */
using System.Data;
using Prinevia.Common.Data;
using Prinevia.Common.Data.Mappers;

namespace Prinevia.EasyWork.Business.Models
{
    public class ArtikelStandaard
    {
        public int arts_Artikelgroep { get; set; }
        public string arts_Sorteercode { get; set; }
        public string arts_Barcode { get; set; }
        public string arts_Herkomst_Artikel { get; set; }
        public string arts_Kourantheidskode { get; set; }
        public short arts_Kode_voorraad { get; set; }
        public int arts_HoofdLevnr { get; set; }
        public short arts_BTWCode { get; set; }
        public decimal arts_Gewicht { get; set; }
        public decimal arts_Lengte { get; set; }
        public decimal arts_Breedte { get; set; }
        public decimal arts_Hoogte { get; set; }
        public string arts_Verpakkingseenheid { get; set; }
        public decimal arts_Verkoopeenheid { get; set; }
        public short arts_Prijseenheid { get; set; }
        public int arts_StatiegeldInternArtikelnr { get; set; }
        public decimal arts_StatieGeld { get; set; }
        public int arts_VerwbijdrInternArtikelnr { get; set; }
        public decimal arts_Verwbijdr { get; set; }
        public bool arts_BeperktHoudbaar { get; set; }
        public bool arts_GeenAutUpdVerkoopprijs { get; set; }
        public bool arts_Verkoopblokkade { get; set; }
        public bool arts_NietOpPrijslijstGarage { get; set; }
        public bool arts_BestelBlokkade { get; set; }
        public bool arts_RetourBlokkade { get; set; }
        public bool arts_ConsignatieVoorraad { get; set; }
        public bool arts_Actief { get; set; }

        /// <summary>
        /// Expects the reader to be on a row already; GetByArtikelgroep calls it only after Read
        /// returned true.
        /// </summary>
        public static ArtikelStandaard GetArtikelStandaard(IDataReader dataReader)
        {
            var dataReaderMapper = new DataReaderMapper(dataReader);
            return dataReaderMapper.MapToObject<ArtikelStandaard>();
        }

        public static ArtikelStandaard GetByArtikelgroep(IDbSession dbSession, int artikelgroep)
        {
            // Sorting descending puts the group's own row ahead of the -1 row: for group 12 with
            // rows 12 and -1, row 12 is returned; with only -1 present, that row is returned; with
            // neither, the method returns null. For a group below -1, the -1 row sorts first and
            // wins.
            var query =
                "SELECT TOP 1 * FROM ArtikelStandaard WHERE (arts_Artikelgroep = @p0) OR (arts_Artikelgroep = -1) ORDER BY arts_Artikelgroep DESC";
            using (var dataReader = dbSession.ExecuteReader(query, artikelgroep))
            {
                if (dataReader.Read())
                    return GetArtikelStandaard(dataReader);
                return null;
            }
        }
    }
}
