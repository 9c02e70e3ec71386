/*
 * Holds one ken_ record, starting with the Guid ken_GUID, that carries identification strings,
 * linked int numbers, nullable dates and measurements, double amounts and free-text fields. It has
 * no constructor, so ken_GUID starts as Guid.Empty and strings as null, unlike ArtikelStam, which
 * generates its Guid. Nullable types are used where a value may be missing, while plain double,
 * short and int fields start at zero and cannot express a missing value. All properties are
 * virtual so a runtime subclass can override them.
 */
using System;


namespace Prinevia.EasyWork.Business.Models
{
    public class Kenteken
    {
        /// <summary>
        /// Nothing assigns ken_GUID in this class, so code creating a new record must set it;
        /// otherwise every unsaved instance holds the same Guid.Empty.
        /// </summary>
        public virtual Guid ken_GUID { get; set; }
        public virtual int ken_Filiaalnr { get; set; }
        public virtual string ken_Kenteken { get; set; }
        public virtual short ken_Documenttype { get; set; }
        public virtual string ken_Documentnr { get; set; }
        public virtual string ken_TenaamstellingsCode1 { get; set; }
        public virtual string ken_TenaamstellingsCode2 { get; set; }
        /// <summary>
        /// ken_Bestuurder, ken_Eigenaar and ken_Bedrijf are plain ints, so 0 is the only way they
        /// can hold no link.
        /// </summary>
        public virtual int ken_Bestuurder { get; set; }
        public virtual int ken_Eigenaar { get; set; }
        public virtual int ken_Bedrijf { get; set; }
        public virtual string ken_Automerk { get; set; }
        public virtual string ken_Autotype { get; set; }
        public virtual string ken_Uitvoering { get; set; }
        public virtual string ken_Chasisnr { get; set; }
        public virtual string ken_Carrosserietype { get; set; }
        public virtual string ken_Brandstof1 { get; set; }
        public virtual string ken_Brandstof2 { get; set; }
        public virtual string ken_Voertuigsoort { get; set; }
        public virtual string ken_kleur1 { get; set; }
        public virtual string ken_kleur2 { get; set; }
        /// <summary>
        /// Dates in this record are DateTime?, so null marks an unknown date, unlike ArtikelStam,
        /// which uses 1 January 1900 for that.
        /// </summary>
        public virtual DateTime? ken_DatumEersteToelating { get; set; }
        public virtual DateTime? ken_DatumAansprakelijkheid { get; set; }
        public virtual int ken_Tellerstand { get; set; }
        public virtual string ken_TellerSoort { get; set; }
        public virtual DateTime? ken_TellerRegistratieDatum { get; set; }
        public virtual DateTime? ken_TellerOKRDatum { get; set; }
        public virtual DateTime? ken_DatumAPK { get; set; }
        public virtual DateTime? ken_APKMeldDatum { get; set; }
        public virtual string ken_APKTransactieCode { get; set; }
        public virtual DateTime? ken_UitvoeringGeldigVanaf { get; set; }
        public virtual DateTime? ken_UitvoeringGeldigTot { get; set; }
        public virtual string ken_Segment { get; set; }
        public virtual string ken_Motorcode { get; set; }
        /// <summary>
        /// These short? fields hold at most 32767; a larger value cannot be assigned without an
        /// explicit cast, and an unchecked cast wraps it around, so 40000 becomes -25536.
        /// </summary>
        public virtual short? ken_Cillinderaantal { get; set; }
        public virtual short? ken_CillinderInhoud { get; set; }
        public virtual bool ken_TurboAanwezig { get; set; }
        public virtual bool ken_RoetfilterAanwezig { get; set; }
        public virtual string ken_Aandrijving { get; set; }
        public virtual string ken_Transmissie { get; set; }
        public virtual short? ken_TransmissieAantalVersnellingen { get; set; }
        public virtual short? ken_WielenAantal { get; set; }
        public virtual short? ken_DeurenAantal { get; set; }
        public virtual short? ken_ZitplaatsenAantal { get; set; }
        /// <summary>
        /// The double? fields, such as ken_Wielbasis and ken_Acceleratie0100S through
        /// ken_CO2Uitstoot, keep null apart from 0.0.
        /// </summary>
        public virtual double? ken_Wielbasis { get; set; }
        public virtual string ken_Emissiecode { get; set; }
        public virtual string ken_Energielabel { get; set; }
        public virtual short? ken_MassaLedigVoertuig { get; set; }
        public virtual short? ken_MassaRijklaar { get; set; }
        public virtual short? ken_MassaMaximaal { get; set; }
        public virtual short? ken_MassaAanhangerOngeremd { get; set; }
        public virtual short? ken_MassaAanhangerGeremd { get; set; }
        public virtual short? ken_Laadvermogen { get; set; }
        public virtual short? ken_InrichtingsCode { get; set; }
        public virtual bool ken_G3InstallatieAanwezig { get; set; }
        public virtual string ken_Kleurcode1 { get; set; }
        public virtual string ken_Kleurcode2 { get; set; }
        public virtual string ken_Bekledingscode { get; set; }
        public virtual string ken_Sleutelcode { get; set; }
        public virtual string ken_Radiocode { get; set; }
        public virtual string ken_Startcode { get; set; }
        public virtual string ken_Alarmcode { get; set; }
        public virtual string ken_Optiecode { get; set; }
        public virtual string ken_VrijVeld1 { get; set; }
        public virtual string ken_VrijVeld2 { get; set; }
        public virtual short? ken_VermogenKW { get; set; }
        public virtual short? ken_VermogenKWBijTPM { get; set; }
        public virtual short? ken_KoppelNM { get; set; }
        public virtual short? ken_KoppelNMBijTPM { get; set; }
        public virtual short? ken_Topsnelheid { get; set; }
        public virtual double? ken_Acceleratie0100S { get; set; }
        public virtual double? ken_VerbruikBuitenweg { get; set; }
        public virtual double? ken_VerbruikStad { get; set; }
        public virtual double? ken_VerbruikGemiddeld { get; set; }
        public virtual double? ken_CO2Uitstoot { get; set; }
        /// <summary>
        /// ken_Catologusprijs and the amount fields after it are plain double, neither nullable nor
        /// decimal, so a new record reads 0 for each and sums can show binary rounding: 0.1 + 0.2
        /// gives 0.30000000000000004.
        /// </summary>
        public virtual double ken_Catologusprijs { get; set; }
        public virtual double ken_BrutoBPMBedrag { get; set; }
        public virtual bool ken_ParallelImport { get; set; }
        public virtual DateTime? ken_Inkoopdatum { get; set; }
        public virtual int ken_Gekocht_Van { get; set; }
        public virtual bool ken_Ingekocht_via_margesysteem { get; set; }
        public virtual double ken_Betaalde_Inkoopprijs { get; set; }
        public virtual double ken_Betaalde_inkoopprijs_excl { get; set; }
        public virtual double ken_Gemaakte_Inkoopkosten { get; set; }
        public virtual double ken_Garantiekosten { get; set; }
        public virtual double ken_Overige_kosten { get; set; }
        public virtual double ken_Verwachte_Verkoopprijs { get; set; }
        public virtual DateTime? ken_Verkoopdatum { get; set; }
        public virtual bool ken_Verkocht_via_margesysteem { get; set; }
        public virtual double ken_Verkoopprijs { get; set; }
        public virtual DateTime? ken_GarantieAanvang { get; set; }
        /// <summary>
        /// ken_GarantietermijnMaanden and ken_AanvullendeGarantieMaanden are plain short with no
        /// range check, so zero and negative values are accepted.
        /// </summary>
        public virtual short ken_GarantietermijnMaanden { get; set; }
        public virtual short ken_AanvullendeGarantieMaanden { get; set; }
        public virtual string ken_SoortGarantie { get; set; }
        public virtual string ken_VerkoopOmschrijving { get; set; }
        public virtual double ken_Winst { get; set; }
        public virtual string ken_Schade { get; set; }
        public virtual string ken_RDW_kode { get; set; }
        public virtual string ken_Historie { get; set; }
        public virtual string ken_HBaseMerk { get; set; }
        public virtual int ken_HBaseType { get; set; }
        public virtual string ken_Kladblok { get; set; }
        /// <summary>
        /// ken_Modeljaar is a non-nullable short, so a record with no year holds 0.
        /// </summary>
        public virtual short ken_Modeljaar { get; set; }
        /// <summary>
        /// Uid is int? here, as in ArtikelStam, while several other models use short?.
        /// </summary>
        public virtual int? Uid { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual DateTime? TmsCreate { get; set; }

    }
}
