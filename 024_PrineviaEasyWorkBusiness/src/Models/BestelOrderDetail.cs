using System;

namespace Prinevia.EasyWork.Business.Models
{
    /// <summary>
    /// OTL表 bestelorderdetail
    /// </summary>
    public class BestelOrderDetail
    {
        /// <summary>
        /// 庫號 bod_Filiaalnr
        /// </summary>  
        public virtual short bod_Filiaalnr { get; set; }    //short

        /// <summary>
        /// 主控單號 bod_Ordernr
        /// </summary>  
        public virtual int bod_Ordernr { get; set; }    //int

        /// <summary>
        /// 內部序號 bod_InternRegelnr
        /// </summary>  
        public virtual int bod_InternRegelnr { get; set; }    //int


        /// <summary>
        /// Navigation to the owning order header. Equality and hashing ignore it and use only the
        /// three key numbers below.
        /// </summary>
        public virtual BestelOrderHeader BestelOrderHeader { get; set; }

        /// <summary>
        /// 內碼 bod_Regelnr
        /// </summary>  
        public virtual short bod_Regelnr { get; set; }    //short

        /// <summary>
        /// bod_InternArtikelnr
        /// </summary>  
        public virtual int bod_InternArtikelnr { get; set; }    //int

        /// <summary>
        /// 貨號 bod_Artikelnr
        /// </summary>  
        public virtual string bod_Artikelnr { get; set; }    //string

        /// <summary>
        /// 供應商貨號 bod_ArtikelnrLev
        /// </summary>  
        public virtual string bod_ArtikelnrLev { get; set; }    //string

        /// <summary>
        /// 商品描述 bod_Omschrijving
        /// </summary>  
        public virtual string bod_Omschrijving { get; set; }    //string

        /// <summary>
        /// 進貨平均成本 bod_InkoopprijsArtikelStam
        /// </summary>  
        public virtual double? bod_InkoopprijsArtikelStam { get; set; }    //double

        /// <summary>
        /// 毛單價 bod_Brutoprijs
        /// </summary>  
        public virtual double? bod_Brutoprijs { get; set; }    //double

        /// <summary>
        /// 折扣 bod_Kortingsperc
        /// </summary>  
        public virtual double? bod_Kortingsperc { get; set; }    //double

        /// <summary>
        /// 實單價 bod_Nettoprijs
        /// </summary>  
        public virtual double? bod_Nettoprijs { get; set; }    //double

        /// <summary>
        /// 訂貨數 bod_AantalLev
        /// </summary>  
        public virtual double? bod_AantalLev { get; set; }    //double

        /// <summary>
        /// 訂貨數(備直) bod_Aantal
        /// </summary>  
        public virtual double? bod_Aantal { get; set; }    //double

        /// <summary>
        /// 實收數量 bod_AantalOntvangen
        /// </summary>  
        public virtual double? bod_AantalOntvangen { get; set; }    //double

        /// <summary>
        /// 響應商品描述/新貨號 bod_OmschrijvingResponse
        /// </summary>  
        public virtual string bod_OmschrijvingResponse { get; set; }    //string

        /// <summary>
        /// 響應毛單價 bod_BrutoprijsResponse
        /// </summary>  
        public virtual double? bod_BrutoprijsResponse { get; set; }    //double

        /// <summary>
        /// 響應折扣 bod_KortingspercResponse
        /// </summary>  
        public virtual double? bod_KortingspercResponse { get; set; }    //double

        /// <summary>
        /// 響應實單價 bod_NettoprijsResponse
        /// </summary>  
        public virtual double? bod_NettoprijsResponse { get; set; }    //double

        /// <summary>
        /// 回覆的訂貨數 bod_AantalResponse
        /// </summary>  
        public virtual double? bod_AantalResponse { get; set; }    //double

        /// <summary>
        /// 成本單價單位 bod_PrijsEenheid
        /// </summary>  
        public virtual short? bod_PrijsEenheid { get; set; }    //short

        /// <summary>
        /// 成本單價單位 bod_PrijsEenheidLev
        /// </summary>  
        public virtual short? bod_PrijsEenheidLev { get; set; }    //short

        /// <summary>
        /// 進貨單位(非成本計量單位) bod_VerpakkingsEenheid
        /// </summary>  
        public virtual string bod_VerpakkingsEenheid { get; set; }    //string

        /// <summary>
        /// 進貨單位/成本計量單位轉換因數 bod_Verpakkingsfactor
        /// </summary>  
        public virtual double? bod_Verpakkingsfactor { get; set; }    //double

        /// <summary>
        /// 訂貨單位用量/訂貨張數 bod_BestelEenheid
        /// </summary>  
        public virtual double? bod_BestelEenheid { get; set; }    //double

        /// <summary>
        /// 商品營業稅代碼 bod_Btwcode
        /// </summary>  
        public virtual short? bod_Btwcode { get; set; }    //short

        /// <summary>
        /// 行類型 bod_Regelsoort
        /// </summary>  
        public virtual string bod_Regelsoort { get; set; }    //string

        /// <summary>
        /// 营业额到合计 bod_RegelTotaal
        /// </summary>  
        public virtual double? bod_RegelTotaal { get; set; }    //double

        /// <summary>
        /// 產內碼 bod_Artikelgroep
        /// </summary>  
        public virtual int? bod_Artikelgroep { get; set; }    //int

        /// <summary>
        /// 過季產品註記 bod_Kourantheidskode
        /// </summary>  
        public virtual string bod_Kourantheidskode { get; set; }    //string

        /// <summary>
        /// bod_Kode_Voorraad
        /// </summary>  
        public virtual short? bod_Kode_Voorraad { get; set; }    //short

        /// <summary>
        /// 銷貨內碼 bod_Ordernrverkoop
        /// </summary>  
        public virtual int? bod_Ordernrverkoop { get; set; }    //int

        /// <summary>
        /// 銷貨內部序號 bod_Regelnrverkoop
        /// </summary>  
        public virtual int? bod_Regelnrverkoop { get; set; }    //int

        /// <summary>
        /// 原採購內部序號，因採購調整取消訂貨用 bod_RegelnrOorspronkelijk
        /// </summary>  
        public virtual int? bod_RegelnrOorspronkelijk { get; set; }    //int

        /// <summary>
        /// 毛單價 bod_BrutoprijsLev
        /// </summary>  
        public virtual double? bod_BrutoprijsLev { get; set; }    //double

        /// <summary>
        /// 實單價 bod_NettoprijsLev
        /// </summary>  
        public virtual double? bod_NettoprijsLev { get; set; }    //double

        /// <summary>
        /// 折扣 bod_Kortingscode
        /// </summary>  
        public virtual int? bod_Kortingscode { get; set; }    //int

        /// <summary>
        /// TmsUpdate
        /// </summary>  
        public virtual DateTime? TmsUpdate { get; set; }    //DateTime

        /// <summary>
        /// TmsCreate
        /// </summary>  
        public virtual DateTime? TmsCreate { get; set; }    //DateTime

        /// <summary>
        /// Uid
        /// </summary>  
        public virtual short? Uid { get; set; }    //short

        #region 構造方法
        /// <summary>
        /// Parameterless constructor kept for NHibernate, which builds the entity before filling
        /// its properties; no field gets a default here.
        /// </summary>
        public BestelOrderDetail()
        {
        }
        #endregion

        #region override function
        /// <summary>
        /// Two lines are equal when branch, order number and internal line number match, so this
        /// acts as a composite key. Changing one of those three on a line already held in a set or
        /// session breaks its lookup.
        /// </summary>
        public override bool Equals(object obj)
        {
            // Null never equals an instance.
            if (obj == null)
            {
                return false;
            }

            // "as" yields null for any other type, so a header or a correction line with the same
            // numbers is never equal.
            BestelOrderDetail p = obj as BestelOrderDetail;
            if (p == null)
            {
                return false;
            }

            // Only the key fields count: two lines with different prices or quantities but the
            // same key are treated as one.
            if ((this.bod_Filiaalnr == p.bod_Filiaalnr) && (this.bod_Ordernr == p.bod_Ordernr) && (this.bod_InternRegelnr == p.bod_InternRegelnr))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// The hash uses the same three fields as Equals, so equal lines always hash alike. Adding
        /// the parts lets swapped values collide: branch 1, order 2 and branch 2, order 1 with the
        /// same line number both give 13 + 1 + 2 + line.
        /// </summary>
        public override int GetHashCode()
        {
                    // Int hash codes are the values themselves, so the sum can pass int.MaxValue;
                    // it wraps unless checked arithmetic is switched on.
                    return 13 + bod_Filiaalnr.GetHashCode() + bod_Ordernr.GetHashCode() + bod_InternRegelnr.GetHashCode();
        }
        #endregion
    }
}
