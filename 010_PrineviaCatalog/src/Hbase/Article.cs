/*
 * Builds Article objects from catalogue DataRows and accepts two different column layouts.
 * fromDataRow picks the layout from the row's table columns. Rows with an ArticleRef column fill
 * every field. Rows with an Artnr column fill the descriptive, quantity and surcharge fields, and
 * leave links and image name empty and every decimal price zero. HbaseCatalog.GetProducts turns
 * each Article into a ProductModel using InternNr, GrossPrice and NettPrice, so products read from
 * the Artnr layout carry zero prices.
 */
using System;
using System.Data;
using System.Linq;

namespace Prinevia.Catalog.Hbase
{
    /// <summary>
    /// Property names follow the ArticleRef layout; fromDataRow maps the differently named Artnr
    /// columns onto the same properties.
    /// </summary>
    internal class Article
    {
        #region Members

        /// <summary>
        /// This reference number if for showing to the end keeper
        /// </summary>
        public string ArticleRef { get; set; }

        /// <summary>
        /// Description of the article
        /// </summary>
        public string ArticleDescr { get; set; }

        /// <summary>
        /// Car system, Only used for Battery Supplier
        /// </summary>
        public string System { get; set; }

        /// <summary>
        /// Manufactorer's name
        /// </summary>
        public string Manufacturer { get; set; }

        /// <summary>
        /// Original manufactorer's name, whereas Manufacturer is used for grouping, such as, Bosch
        /// </summary>
        public string ManufacturerOrg { get; set; }

        /// <summary>
        /// Internet Tecsom Article link1
        /// </summary>
        public string LinkRem1 { get; set; }

        /// <summary>
        /// Internet Tecsom Article link2
        /// </summary>
        public string LinkRem2 { get; set; }

        /// <summary>
        /// Article remark1
        /// </summary>
        public string ArticleRem1 { get; set; }

        /// <summary>
        /// Article remark2
        /// </summary>
        public string ArticleRem2 { get; set; }

        /// <summary>
        /// Article remark3
        /// </summary>
        public string ArticleRem3 { get; set; }

        /// <summary>
        /// Raw text of the Price or prijs column, kept as a string; GetProducts builds its price
        /// info from the decimal GrossPrice and NettPrice instead.
        /// </summary>
        public string Price { get; set; }

        /// <summary>
        /// Product group
        /// </summary>
        public string Artgrp { get; set; }

        /// <summary>
        /// Article qty per packing
        /// </summary>
        public int Qty { get; set; }

        /// <summary>
        /// Supplier Id
        /// </summary>
        public string leverancier { get; set; }

        /// <summary>
        /// Filled from the ShortRef column in the ArticleRef layout and from the advies column in
        /// the Artnr layout.
        /// </summary>
        public string ShortRef { get; set; }

        /// <summary>
        /// Article code
        /// </summary>
        public int ArticleCode { get; set; }

        /// <summary>
        /// Surchange price code
        /// </summary>
        public string SurchargeCode { get; set; }

        /// <summary>
        /// Surchange price
        /// </summary>
        public decimal SurchargePrice { get; set; }

        /// <summary>
        /// Read from the LocationID column in the ArticleRef layout; always 0 for Artnr rows.
        /// </summary>
        public int LocationID { get; set; }

        /// <summary>
        /// Pop code
        /// </summary>
        public string pop { get; set; }

        /// <summary>
        /// Product group
        /// </summary>
        public int Artikelgroep { get; set; }

        /// <summary>
        /// Set to an empty string for Artnr rows, which have no column mapped to it.
        /// </summary>
        public string ImageName { get; set; }

        /// <summary>
        /// Internal productnumber
        /// </summary>
        public decimal InternNr { get; set; }

        /// <summary>
        /// Brutoprice
        /// </summary>
        public decimal GrossPrice { get; set; }

        /// <summary>
        /// Retailprice
        /// </summary>
        public decimal RetailPrice { get; set; }

        /// <summary>
        /// Net price
        /// </summary>
        public decimal NettPrice { get; set; }

        /// <summary>
        /// Pricecode
        /// </summary>
        public int PriceCode { get; set; }

        /// <summary>
        /// Like every field from InternNr down, this is set to 0 for Artnr rows.
        /// </summary>
        public int CatalogueCode { get; set; } 

        #endregion

        #region Functions

        /// <summary>
        /// Returns null for a null row, otherwise a new Article. A row whose table has neither an
        /// ArticleRef nor an Artnr column still yields an Article, with null strings and zero
        /// numbers. ArticleRef is tested first, so a table holding both columns is read in the
        /// ArticleRef layout.
        /// </summary>
        public static Article fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                Article article = new Article();
                // In this layout every listed column must exist, or the DataRow indexer throws
                // ArgumentException. ToString turns DBNull into an empty string, but
                // Convert.ToInt32 and Convert.ToDecimal throw InvalidCastException on DBNull, so
                // SurchargePrice is the only numeric column guarded against nulls.
                if (dr.Table.Columns.Contains("ArticleRef"))
                {
                    article.ArticleRef = dr["ArticleRef"].ToString();
                    article.ArticleDescr = dr["ArticleDescr"].ToString();
                    article.System = dr["sSystem"].ToString();
                    article.Manufacturer = dr["Manufacturer"].ToString();
                    article.ManufacturerOrg = dr["ManufacturerOrg"].ToString();
                    article.LinkRem1 = dr["LinkRem1"].ToString();
                    article.LinkRem2 = dr["LinkRem2"].ToString();
                    article.ArticleRem1 = dr["ArticleRem1"].ToString();
                    article.ArticleRem2 = dr["ArticleRem2"].ToString();
                    article.ArticleRem3 = dr["ArticleRem3"].ToString();
                    article.Price = dr["Price"].ToString();
                    article.Artgrp = dr["Artgrp"].ToString();
                    article.Qty = Convert.ToInt32(dr["Qty"]);
                    article.leverancier = dr["leverancier"].ToString();
                    article.ShortRef = dr["ShortRef"].ToString();
                    article.ArticleCode = Convert.ToInt32(dr["ArticleCode"]);
                    article.SurchargeCode = dr["SurchargeCode"].ToString();
                    // SurchargePrice keeps its default 0 when the column is DBNull, while
                    // SurchargeCode is still copied as text.
                    if (!dr.IsNull("SurchargePrice"))
                    {
                        article.SurchargePrice = Convert.ToDecimal(dr["SurchargePrice"]);
                    }
                    article.LocationID = Convert.ToInt32(dr["LocationID"]);
                    article.pop = dr["pop"].ToString();
                    article.Artikelgroep = Convert.ToInt32(dr["Artikelgroep"]);
                    article.ImageName = dr["ImageName"].ToString();
                    article.InternNr = Convert.ToDecimal(dr["InternNr"]);
                    article.GrossPrice = Convert.ToDecimal(dr["GrossPrice"]);
                    article.RetailPrice = Convert.ToDecimal(dr["RetailPrice"]);
                    article.NettPrice = Convert.ToDecimal(dr["NettPrice"]);
                    article.PriceCode = Convert.ToInt32(dr["PriceCode"]);
                    article.CatalogueCode = Convert.ToInt32(dr["CatalogueCode"]);
                }
                else if (dr.Table.Columns.Contains("Artnr"))
                {
                    // Artnr layout: the same properties are filled from other column names, and
                    // the manufacturer-origin and link fields have no source column, so they are
                    // set to empty strings.
                    article.ArticleRef = dr["Artnr"].ToString();
                    article.ArticleDescr = dr["Omschrijving"].ToString();
                    article.System = dr["Systeem"].ToString();
                    article.Manufacturer = dr["Fabrikant"].ToString();
                    article.ManufacturerOrg = "";
                    article.LinkRem1 = "";
                    article.LinkRem2 = "";
                    // The columns opmerking3, opmerking4 and opmerking5 fill ArticleRem1 to
                    // ArticleRem3 in that order.
                    article.ArticleRem1 = dr["opmerking3"].ToString();
                    article.ArticleRem2 = dr["opmerking4"].ToString();
                    article.ArticleRem3 = dr["opmerking5"].ToString();
                    article.Price = dr["prijs"].ToString();
                    article.Artgrp = dr["artgroep"].ToString();
                    article.Qty = Convert.ToInt32(dr["Aantal"]);
                    article.leverancier = dr["leverancier"].ToString();
                    article.ShortRef = dr["advies"].ToString();
                    article.ArticleCode = Convert.ToInt32(dr["kodeartikel"]);
                    article.SurchargeCode = dr["toeslagcode"].ToString();
                    // Same guard as above: a DBNull toeslagprijs leaves SurchargePrice at 0.
                    if (!dr.IsNull("toeslagprijs"))
                    {
                        article.SurchargePrice = Convert.ToDecimal(dr["toeslagprijs"]);
                    }
                    article.LocationID = 0;
                    article.pop = dr["pop"].ToString();
                    // Artikelgroep is taken from the VERSION column only when its text parses as
                    // an int. For example "12" gives 12, while DBNull (empty text) or "A1" leaves
                    // it at 0 without throwing.
                    int intVal;
                    if (int.TryParse(dr["VERSION"].ToString(), out intVal))
                    {
                        article.Artikelgroep = intVal;
                    }
                    article.ImageName = "";
                    // This layout reads no price or internal-number columns, so GetProducts
                    // reports gross and net prices of 0 for these rows.
                    article.InternNr = 0;
                    article.GrossPrice = 0;
                    article.RetailPrice = 0;
                    article.NettPrice = 0;
                    article.PriceCode = 0;
                    article.CatalogueCode = 0;
                }
                return article;
            }
            // GetProducts adds a product only for a non-null result.
            return null;
        }

        #endregion
    }
}
