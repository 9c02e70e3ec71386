/*
 * Offers work-order queries and updates that run directly against the database with SQL, through
 * either ExtDbContext or ExtSqlCommand built from the stored connection string. Most methods read
 * a single row with GetFirstDataRow and return a fallback value when none comes back: an empty
 * string, 0, -1, null or false. Order lines are addressed by branch number and order number, and
 * either by their line number or by their internal line number, and two methods convert between
 * the two. The write methods cover packing-slip lines, licence-plate and article data tied to an
 * order line, and copying licence-plate data into the order header.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using Prinevia.EasyWork.Business.Repositories;
using Prinevia.QuickORM;
using NHibernate;
using NHibernate.Linq;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Xml.Serialization;

namespace Prinevia.EasyWork.Business.Services
{
    public class WerkorderService
    {
        /// <summary>
        /// Each call opens its own ExtDbContext or ExtSqlCommand with this string, so no connection
        /// is shared between methods.
        /// </summary>
        private string ConnectionString;

        public WerkorderService(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public string GetLaatsteKenteken(int filiaalnr, int ordernr)
        {
            // The subquery picks the highest od_Regelnr of the order, so only the licence plate
            // linked to the order's last line is read, through its car-sale detail.
            string sql = (" " +
          "SELECT K.ken_Kenteken " +
          "FROM OrderDetail O " +
          "JOIN AutoverkoopDetail A ON A.avd_GUID = O.od_AutoverkoopDetailGuid " +
          "JOIN Kenteken K ON K.ken_GUID = A.avd_KentekenGUID " +
          "WHERE O.od_Filiaalnr = @p0 AND O.od_Ordernr = @p1 " +
          "AND O.od_Regelnr = (SELECT MAX(od_Regelnr) FROM OrderDetail D WHERE D.od_Filiaalnr = O.od_Filiaalnr AND D.od_Ordernr = O.od_Ordernr)");

            using (var ctx = new ExtDbContext(ConnectionString))
            {
                // The positional arguments fill @p0 and @p1 in order, so filiaalnr must come
                // before ordernr.
                DataRow row = ctx.GetFirstDataRow(sql, filiaalnr, ordernr);
                if (row != null)
                {
                    return row["ken_Kenteken"].ToString();
                }
            }

            // An empty string, never null, signals that the last line has no linked licence plate.
            return "";
        }

        public long GetAantalTeLeverenRegelsInPakbon(int filiaalnr, int ordernr)
        {
            // Counts only lines of soort 'A' that still have a non-zero quantity to deliver; @p1
            // is ordernr and @p0 is filiaalnr, matching the argument order.
            string sql = (" " +
        "Select isnull(count(*), 0) as aantal from OrderPBDetail " +
        "where opbd_Ordernr = @p1 " +
        "and opbd_Filiaalnr = @p0 " +
        "and opbd_Regelsoort = 'A' and opbd_AantalTeLeveren <> 0");

            using (var ctx = new ExtDbContext(ConnectionString))
            {
                DataRow row = ctx.GetFirstDataRow(sql, filiaalnr, ordernr);
                if (row != null)
                {
                    // Convert.ToInt64 accepts the int returned by COUNT and widens it to long.
                    return Convert.ToInt64(row["aantal"]);
                }
            }

            return 0;
        }

        public FactuurAdres GetFactuurAdres(int klantnrVoorFactuur)
        {
            // Reads the customer through LijstLayRelKlanten and takes the invoice address from its
            // adrf_ columns.
            string sql = (" " +
          "Select * From LijstLayRelKlanten where kla_klantnr = @p0");

            using (var ctx = new ExtDbContext(ConnectionString))
            {
                DataRow row = ctx.GetFirstDataRow(sql, klantnrVoorFactuur);
                if (row != null)
                {
                    // Each column is turned into a string with ToString, so a database NULL
                    // becomes an empty string.
                    return new FactuurAdres()
                    {
                        Naam = row["adrf_Naam"].ToString(),
                        Adres = row["adrf_Adres"].ToString(),
                        Huisnr = row["adrf_Nr"].ToString(),
                        Postcode = row["adrf_Postcode"].ToString(),
                        Plaats = row["adrf_Plaats"].ToString()
                    };
                }
            }

            // Null tells the caller that no customer has this number.
            return null;
        }

        public decimal GetPakbonWaarde(int klantnr, bool filiaalKeuze, int filiaalnr)
        {
            // Totals the amounts excluding VAT of the customer's packing slips; isnull turns an
            // empty sum into 0.
            string sql = ("select isnull(sum(opbh_TotaalbedragExclBtw),0) as openstaand" +
            " from OrderPBHeader where opbh_Klantnr = " + klantnr.ToString());
            if (filiaalKeuze)
            {
                // Both numbers are pasted into the SQL text, so klantnr 12 with branch 3 gives
                // "where opbh_Klantnr = 12 and opbh_Filiaalnr = 3".
                sql = sql + " and opbh_Filiaalnr = " + filiaalnr.ToString();
            }
            using (var ctx = new ExtDbContext(ConnectionString))
            {
                DataRow row = ctx.GetFirstDataRow(sql);
                if (row != null)
                {
                    // The direct cast to decimal works only because the database returns a decimal
                    // value for this column.
                    return (decimal)row["openstaand"];
                }
            }
            return 0;

        }

        public int GetInternRegelnr(int filiaalnr, int ordernr, int regelnr)
        {
            // Finds the internal line number for a visible line number, using named parameters
            // instead of the positional @pN style.
            ExtSqlCommand cmd = new ExtSqlCommand("Select od_InternRegelnr from OrderDetail where od_Filiaalnr = @filiaalnr " +
              "AND od_Ordernr = @ordernr AND od_Regelnr = @regelnr", false, ConnectionString);
            cmd.AddSqlParameter("filiaalnr", filiaalnr);
            cmd.AddSqlParameter("ordernr", ordernr);
            cmd.AddSqlParameter("regelnr", regelnr);
            DataRow row = cmd.GetFirstDataRow();
            if (row != null)
            {
                // -1 stands for both a missing line and a line whose internal number is NULL.
                if (row.IsNull("od_InternRegelnr")) return -1;
                return (int)row["od_InternRegelnr"];
            }
            return -1;
        }

        public int GetRegelnrOfInternRegelnr(int filiaalnr, int ordernr, int internRegelnr)
        {
            // The reverse of GetInternRegelnr: maps an internal line number back to the visible
            // od_Regelnr.
            ExtSqlCommand cmd = new ExtSqlCommand("Select od_Regelnr from OrderDetail where od_Filiaalnr = @filiaalnr " +
              "AND od_Ordernr = @ordernr AND od_InternRegelnr = @internregelnr", false, ConnectionString);
            cmd.AddSqlParameter("filiaalnr", filiaalnr);
            cmd.AddSqlParameter("ordernr", ordernr);
            cmd.AddSqlParameter("internregelnr", internRegelnr);
            DataRow row = cmd.GetFirstDataRow();
            if (row != null)
            {
                // As in GetInternRegelnr, a missing row and a NULL value both give -1.
                if (row.IsNull("od_Regelnr")) return -1;
                return (int)row["od_Regelnr"];
            }
            return -1;
        }

        public bool VerwijderRegelsInBackorder(int filiaalnr, int ordernr)
        {
            // Removes the packing-slip lines of soort 'A' whose quantity to deliver has reached 0.
            ExtSqlCommand cmd = new ExtSqlCommand(@"
        delete from OrderPBDetail where opbd_Ordernr = @ordernr
        and opbd_Filiaalnr = @filiaalnr
        and opbd_Regelsoort = 'A' and opbd_AantalTeLeveren = 0", false, ConnectionString);
            cmd.AddSqlParameter("filiaalnr", filiaalnr);
            cmd.AddSqlParameter("ordernr", ordernr);
            cmd.ExecuteNonQuery();
            // Returns true whatever the number of deleted rows, even 0.
            return true;
        }

        public List<int> GetLinkedRows(string linkId, int ordernr, int filiaalnr)
        {
            var regelnrsToDelete = new List<int>();

            // A null or empty linkId skips the query and returns an empty list.
            if (!String.IsNullOrEmpty(linkId))
            {
                ExtSqlCommand cmd = new ExtSqlCommand("Select od_Regelnr " +
                  "FROM OrderDetail WHERE od_LinkID = @linkid AND od_Ordernr = @orderid " +
                  "AND od_Filiaalnr = @filiaalnr ORDER BY od_Regelnr DESC", false, ConnectionString);

                // new Guid throws a FormatException when linkId is not a valid GUID string.
                cmd.AddSqlParameter("linkid", new Guid(linkId));
                cmd.AddSqlParameter("orderid", ordernr);
                cmd.AddSqlParameter("filiaalnr", filiaalnr);

                DataTable dt = cmd.GetDataTable();

                if (dt != null)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        if (!row.IsNull("od_Regelnr"))
                        {
                            int regelnr = (int)row["od_Regelnr"];
                            regelnrsToDelete.Add(regelnr-1);
                        }
                    }
                }
            }

            return regelnrsToDelete;
        }

        public void DeleteExtendedData(int filiaalnr, int ordernr, int internRegelnr)
        {
            string sql;
            // All three statements run on one ExtDbContext, one after the other.
            using (var ctx = new ExtDbContext(ConnectionString))
            {

                // Blanks every order-related field of the licence plates reserved for this order
                // line, which frees them, rather than deleting the rows.
                sql = (" " +
                "update Kentekenplaat " +
                "set " +
                "	kpr_Kenteken = '', " +
                "	kpr_Duplikaatkode = 0, " +
                "	kpr_DatumAfgifte = '1/1/1900', " +
                "	kpr_Klantnr = 0 , " +
                "	kpr_Klantnaam = '' , " +
                "	kpr_IdentBewijs = '' , " +
                "	kpr_Bedrijvenpas = '', " +
                "	kpr_AfgifteReden = 0 , " +
                "	kpr_Opmerking = '' , " +
                "	kpr_DokumentAfgifte = '', " +
                "	kpr_Ordernr = 0 , " +
                "	kpr_InternRegelnr = 0 , " +
                "	kpr_Verkoper = 0 " +
                "where " +
                "	kpr_Ordernr = @p0 and kpr_Internregelnr = @p1 " +
                "	and kpr_Filiaalnr = @p2 ");
                // The arguments follow @p0 = ordernr, @p1 = internRegelnr and @p2 = filiaalnr, an
                // order that differs from the two statements below.
                ctx.ExecuteNonQuery(sql, ordernr, internRegelnr, filiaalnr);

                // divart rows of action 'V' for this order line are removed outright.
                sql = (" " +
            "Delete from divart " +
            "where diva_VerkoopOrdernr = @p0 " +
            "and diva_Filiaalnr = @p1 " +
            "and diva_VerkoopOrderregelnr = @p2 " +
            "and diva_SoortAktie  = 'V' ");
                ctx.ExecuteNonQuery(sql, ordernr, filiaalnr, internRegelnr);

                // divart rows of action 'I' are kept, but their order number and order line number
                // are reset to 0.
                sql = (" " +
            "update divart " +
            "set diva_VerkoopOrdernr=0, diva_VerkoopOrderregelnr=0 " +
            "where diva_VerkoopOrdernr = @p0 " +
            "and diva_Filiaalnr = @p1 " +
            "and diva_VerkoopOrderregelnr = @p2 " +
            "and diva_SoortAktie  = 'I'");
                // As in the statement above, @p1 is filiaalnr and @p2 is internRegelnr.
                ctx.ExecuteNonQuery(sql, ordernr, filiaalnr, internRegelnr);
            }
        }

        public void UpdateKentekenDataInOrder(int filiaalnr, int ordernr)
        {
            /**
             * Werk Kenteken info in de orderheader bij zodat ze gelijk zijn aan de info in het kenteken zelf.
             */
            string sql = (@"
        UPDATE OH
        SET	oh.oh_Kenteken = k.ken_Kenteken,
	        oh.oh_Automerk = k.ken_Automerk,
	        oh.oh_Autotype = k.ken_Autotype,
	        oh.oh_Chasisnr = k.ken_Chasisnr,
	        oh.oh_Kilometerstand = k.ken_Tellerstand
        FROM OrderHeader OH
        JOIN Kenteken K
	        ON K.ken_GUID = OH.oh_KentekenGuid
        WHERE OH.oh_Filiaalnr = @p0
        AND OH.oh_Ordernr = @p1");
            using (var ctx = new ExtDbContext(ConnectionString))
            {
                ctx.ExecuteNonQuery(sql, filiaalnr, ordernr);
            }
        }

        public bool IsPassant(int filiaalnr, int ordernr)
        {
            //bool ophalen

            string sql = @"
        SELECT oh_Passant
        FROM OrderHeader
        WHERE oh_Filiaalnr = @p0
        AND oh_Ordernr = @p1";
            using (var ctx = new ExtDbContext(ConnectionString))
            {
                DataRow row = ctx.GetFirstDataRow(sql, filiaalnr, ordernr);
                if (row == null || row.IsNull("oh_Passant")) return false;
                return (bool)row["oh_Passant"];
            }
        }

    }
}
