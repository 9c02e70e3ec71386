/*
 * Works out the remaining BPM amount of a vehicle from its gross BPM amount, its first
 * registration date (datumDeel1) and a reference date (peilDatum). For a used vehicle, the age in
 * months selects a row of BPMtabel, read through the connection string given to the constructor.
 * That row's depreciation percentage is then taken off the gross amount: a base-plus-monthly
 * formula from the cut-off date on, a flat percentage before it. New vehicles keep the gross
 * amount, and the result is never returned below zero.
 */
using System;
using System.Data;
using Prinevia.Common;
using Prinevia.EasyWork.Business.Exceptions;
using Prinevia.QuickORM;

namespace Prinevia.EasyWork.Business.Services
{
    public class BPMBepalingService
    {
        #region Private variables
        private string connectionString;
        #endregion

        public BPMBepalingService(string connectionString)
        {
            this.connectionString = connectionString;
        }

        public decimal BerekenBPMBedrag(DateTime peilDatum, DateTime datumDeel1, decimal brutoBPMBedrag, bool nieuweAuto)
        {
            decimal bpmBedrag = brutoBPMBedrag;
            if ((!nieuweAuto) && (peilDatum > datumDeel1))
            {
                // Age counts calendar months, plus one more when peilDatum has reached the day of
                // month of datumDeel1. Example: registration on day 15 and peilDatum 14 months
                // later on day 20 give 14 + 1 = 15; on day 10 they give 14. A datumDeel1 on the
                // last day of its month never gets the extra month.
                int ouderdomTotMaanden = 0;
                ouderdomTotMaanden += (peilDatum.Year - datumDeel1.Year) * 12;
                ouderdomTotMaanden += peilDatum.Month - datumDeel1.Month;
                if (!DateFunctions.IsLastDayOfMonth(datumDeel1))
                    ouderdomTotMaanden += peilDatum.Day < datumDeel1.Day ? 0 : 1;
                // Takes the bracket with the smallest ouderdom_tot_maanden still at or above the
                // age; if there is no such row, because the age is past every bracket or the table
                // is empty, BpmBepalingException is thrown.
                ExtSqlCommand command = new ExtSqlCommand("SELECT TOP 1 * FROM BPMtabel " +
                    "WHERE bpmn_ouderdom_tot_maanden >= @ouderdom_tot_maanden ORDER BY bpmn_ouderdom_tot_maanden", false, connectionString);
                command.AddSqlParameter("@ouderdom_tot_maanden", ouderdomTotMaanden);
                DataRow tabelRow = command.GetFirstDataRow();
                if (tabelRow == null) throw new BpmBepalingException("Bpm tabel voor afschrijving tot maanden niet goed ingevuld!");
                if (peilDatum >= new DateTime(2008, 1, 1))
                { 
                    // Base depreciation of the bracket plus the monthly rate for each month past
                    // the bracket start, with DBNull read as zero; e.g. base 20, start 12, rate
                    // 1.5 and age 15 give 20 + 3 × 1.5 = 24.5, so 1000 becomes 755.
                    decimal percentage = ConvertFunctions.FixDBNullDecimal(tabelRow["bpmn_bpm_afschrijving"], decimal.Zero) +
                        (ouderdomTotMaanden - ConvertFunctions.FixDBNullDecimal(tabelRow["bpmn_ouderdom_vanaf_maanden"], decimal.Zero)) *
                        ConvertFunctions.FixDBNullDecimal(tabelRow["bpmn_maand_afschrijving"], decimal.Zero);
                    if (percentage > 100) percentage = 100;
                    bpmBedrag = brutoBPMBedrag - brutoBPMBedrag * percentage / 100;
                }
                else
                {
                    // Before the cut-off date only the bracket's flat percentage applies, and an
                    // age above 300 months sets the amount to zero.
                    bpmBedrag = brutoBPMBedrag - brutoBPMBedrag * ConvertFunctions.FixDBNullDecimal(tabelRow["bpmt_bpm_afschrijving"], decimal.Zero) / 100;
                    if (ouderdomTotMaanden > 300) bpmBedrag = 0;
                }
            }
            // These checks also run for new vehicles and for a peilDatum not after datumDeel1,
            // which otherwise return the gross amount unchanged.
            if (datumDeel1.Year < 1993) bpmBedrag = 0;
            if (bpmBedrag < 0) bpmBedrag = 0;
            return bpmBedrag;
        }
    }
}
