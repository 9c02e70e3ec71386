using System;

namespace Prinevia.EasyWork.Business.Models
{
    /// <summary>
    /// Purchase order header. Identity is branch plus order number; the line class refers to it
    /// through its BestelOrderHeader property.
    /// </summary>
    public class BestelOrderHeader
    {
        #region 欄位定義

        /// <summary>
        /// 庫號 bo_Filiaalnr
        /// </summary>
        public virtual Int16 bo_Filiaalnr { get; set; }

        /// <summary>
        /// 訂貨單號 bo_Ordernr
        /// </summary>
        public virtual int bo_Ordernr { get; set; }

        /// <summary>
        /// 供應商 bo_Levnr
        /// </summary>
        public virtual int bo_Levnr { get; set; }

        /// <summary>
        /// 供應商種類 bo_Leversoort
        /// </summary>
        public virtual int bo_Leversoort { get; set; }

        /// <summary>
        /// 供應商種類 bo_LeversoortOmschrijving
        /// </summary>
        public virtual string bo_LeversoortOmschrijving { get; set; }

        /// <summary>
        /// 供應商名稱 bo_Naam
        /// </summary>
        public virtual String bo_Naam { get; set; }

        /// <summary>
        /// 聯絡人 bo_ContactPers
        /// </summary>
        public virtual String bo_ContactPers { get; set; }

        /// <summary>
        /// 地址 bo_Adres
        /// </summary>
        public virtual String bo_Adres { get; set; }

        /// <summary>
        /// 數字 bo_Nr
        /// </summary>
        public virtual String bo_Nr { get; set; }

        /// <summary>
        /// 郵遞區號 bo_Postcode
        /// </summary>
        public virtual String bo_Postcode { get; set; }

        /// <summary>
        /// 市鎮 bo_Plaats
        /// </summary>
        public virtual String bo_Plaats { get; set; }

        /// <summary>
        /// 國家 bo_Land
        /// </summary>
        public virtual String bo_Land { get; set; }

        /// <summary>
        /// 電話號碼 bo_Telefoonnr
        /// </summary>
        public virtual String bo_Telefoonnr { get; set; }

        /// <summary>
        /// 傳真號碼 bo_Faxnr
        /// </summary>
        public virtual String bo_Faxnr { get; set; }

        /// <summary>
        /// 現場交車訂單標記 bo_AfhalenBezorgen
        /// </summary>
        public virtual String bo_AfhalenBezorgen { get; set; }

        /// <summary>
        /// 現場交車時間 bo_AflDatumTijd
        /// </summary>
        public virtual DateTime bo_AflDatumTijd { get; set; }

        /// <summary>
        /// 叫貨人 bo_Referentie
        /// </summary>
        public virtual String bo_Referentie { get; set; }

        /// <summary>
        /// 訂貨日期 bo_OrderDatum
        /// </summary>
        public virtual DateTime bo_OrderDatum { get; set; }

        /// <summary>
        /// 發票日期 bo_LaatsteMutatiedatum
        /// </summary>
        public virtual DateTime bo_LaatsteMutatiedatum { get; set; }

        /// <summary>
        /// 合計金額 bo_TotaalbedragExclBtw
        /// </summary>
        public virtual double bo_TotaalbedragExclBtw { get; set; }

        /// <summary>
        /// 訂單歷史種類 bo_Status
        /// </summary>
        public virtual short bo_Status { get; set; }
        
        /// <summary>
        /// 訂單種類類型 bo_Soort
        /// </summary>
        public virtual int bo_Soort { get; set; }

        /// <summary>
        /// 總公司訂貨 bo_CentraleInkooporder
        /// </summary>
        public virtual bool bo_CentraleInkooporder { get; set; }

        /// <summary>
        /// 採購人員 bo_Inkopernr
        /// </summary>
        public virtual int bo_Inkopernr { get; set; }

        /// <summary>
        /// 採購員姓名 bo_Inkopernaam
        /// </summary>
        public virtual String bo_Inkopernaam { get; set; }

        /// <summary>
        /// 貨幣類型 bo_ISOCode
        /// </summary>
        public virtual String bo_ISOCode { get; set; }

        /// <summary>
        /// 貨幣匯率 bo_Koers
        /// </summary>
        public virtual double? bo_Koers { get; set; }

        /// <summary>
        /// Partsnet-訂單種類 bo_PartsnetStatus
        /// </summary>
        public virtual short bo_PartsnetStatus { get; set; }

        /// <summary>
        /// Partsnet-訂單單號 bo_Partsnetordernr
        /// </summary>
        public virtual String bo_Partsnetordernr { get; set; }

        /// <summary>
        /// 內部序號 bo_InternRegelnr
        /// </summary>
        public virtual int bo_InternRegelnr { get; set; }

        /// <summary>
        /// 銷貨單內碼 bo_Verkoopordernr
        /// </summary>
        public virtual int bo_Verkoopordernr { get; set; }
        
        #region Timestamp欄位

        /// <summary>
        /// Uid
        /// </summary>
        public virtual Int16? Uid { get; set; }

        /// <summary>
        /// TmsUpdate
        /// </summary>
        public virtual DateTime? TmsUpdate { get; set; }

        /// <summary>
        /// TmsCreate
        /// </summary>
        public virtual DateTime? TmsCreate { get; set; }
        
        #endregion

        #endregion
              #region override function
        /// <summary>
        /// Headers are equal on branch and order number alone; every other field is ignored.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }

            // Any other type, a detail line included, compares as unequal.
            BestelOrderHeader p = obj as BestelOrderHeader;
            if (p == null)
            {
                return false;
            }

            // This pair forms the header key, and the line key starts with the same two numbers.
            if ((this.bo_Filiaalnr  == p.bo_Filiaalnr) && (this.bo_Ordernr == p.bo_Ordernr))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Matches Equals by hashing the same two fields. Summing means branch 3, order 5 and
        /// branch 5, order 3 share hash 21 and are told apart only by Equals.
        /// </summary>
        public override int GetHashCode()
        {
            return 13 + bo_Filiaalnr.GetHashCode() + bo_Ordernr.GetHashCode();
        }
        #endregion
    }
}
