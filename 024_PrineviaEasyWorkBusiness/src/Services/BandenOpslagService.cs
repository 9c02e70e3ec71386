/*
 * Reads and writes tyre-storage data for a vehicle identified by its Kenteken Guid, using raw SQL
 * through one IDbSession supplied by the caller. GetBandenOpslag loads a storage header and then
 * its tyres, and GetBanden loads tyres by vehicle and storage flag instead. SaveBanden inserts or
 * updates each tyre depending on whether it already has an id. The last two methods read and set
 * the tyres-swapped flag on the Kenteken row.
 */
using System;

using Prinevia.Common.Data;
using Prinevia.Common.Data.Mappers;
using Prinevia.EasyWork.Business.Models;
using System.Data;
using System.Collections.Generic;

namespace Prinevia.EasyWork.Business.Services {
    public class BandenOpslagService
    {
        /// <summary>
        /// Supplied by the caller and never opened, disposed or put in a transaction here, so the
        /// caller controls its lifetime.
        /// </summary>
        IDbSession DbSession;
        public BandenOpslagService( IDbSession dbSession )
        {
            DbSession = dbSession;
        }

        public BandenOpslag GetBandenOpslag(Guid kentekenGuid, int status)
        {
            BandenOpslag bandenopslag = null;
            string sql = "SELECT * FROM [BandenOpslag] WHERE (bo_KentekenGuid = @p0 AND bo_Status = @p1)";

            using ( IDataReader reader = DbSession.ExecuteReader( sql, kentekenGuid, status ) ) {
                // Only the first matching row is mapped; any further headers with the same vehicle
                // and status are ignored.
                if ( reader.Read() ) {
                    bandenopslag = new DataReaderMapper( reader ).MapToObject<BandenOpslag>();
                }
            }

            if ( bandenopslag == null ) {
                // When no header exists, a new unsaved object is returned with the requested Guid
                // and status and fixed dates, and its tyres are not loaded.
                return new BandenOpslag() {
                    bo_KentekenGuid = kentekenGuid,
                    bo_Status = status,
                    bo_DatumInOpslag = new DateTime(1990,1,1),
                    bo_DatumUitOpslag =  new DateTime(1990,1,1)
                    };
            }

            sql = "SELECT * FROM [BandenOpslagBand] WHERE ([bob_BandenOpslagId] = @p0)";
            // Tyres belonging to the header are attached by header id and added to its Banden
            // collection.
            using ( IDataReader reader = DbSession.ExecuteReader( sql, bandenopslag.bo_BandenOpslagId ) ) {
                var mapper = new DataReaderMapper( reader );
                while ( reader.Read() ) {
                    bandenopslag.Banden.Add( mapper.MapToObject<BandenOpslagBand>() );
                }
            }

            return bandenopslag;
        }


        public List<BandenOpslagBand> GetBanden(Guid kentekenGuid, bool inOpslag)
        {
            List<BandenOpslagBand> banden = new List<BandenOpslagBand>();

            // Filters on vehicle and the in-storage flag only, regardless of which storage header
            // the tyres belong to.
            string sql = "SELECT * FROM [BandenOpslagBand] WHERE ([bob_KentekenGuid] = @p0 AND bob_InOpslag = @p1)";
            using ( IDataReader reader = DbSession.ExecuteReader( sql, kentekenGuid, inOpslag ) ) {
                var mapper = new DataReaderMapper( reader );
                while ( reader.Read() ) {
                    banden.Add( mapper.MapToObject<BandenOpslagBand>() );
                }
            }

            return banden;
        }

        public void SaveBanden(List<BandenOpslagBand> banden)
        {
            foreach ( var band in banden ) {
                // Id 0 marks a tyre that has not been stored yet and leads to an INSERT. Any other
                // id updates that row. Each statement runs separately, and a generated id is not
                // read back into band.
                if ( band.bob_BandenOpslagBandId == 0) {
                    string sql = @"INSERT INTO [dbo].[BandenOpslagBand]
                 ([bob_BandenOpslagId]
                 ,[bob_KentekenGuid]
                 ,[bob_BacCode]
                 ,[bob_Merk]
                 ,[bob_Type]
                 ,[bob_Maat]
                 ,[bob_Locatie]
                 ,[bob_Seizoen]
                 ,[bob_InclusiefVelg]
                 ,[bob_Profieldiepte]
                 ,[bob_Positie]
                 ,[bob_Opmerking]
                 ,[bob_InOpslag]
                 ,[bob_Waarde])
           VALUES
                 (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)";

                    // Arguments line up with @p0 to @p13 in column order. The first one,
                    // bob_BandenOpslagId, is written as -1 here just as it is on update.
                    DbSession.ExecuteNonQuery( sql,
                        -1,
                             band.bob_KentekenGuid,
                             band.bob_BacCode,
                             band.bob_Merk,
                             band.bob_Type,
                             band.bob_Maat,
                             band.bob_Locatie,
                             band.bob_Seizoen,
                             band.bob_InclusiefVelg,
                             band.bob_Profieldiepte,
                             band.bob_Positie,
                             band.bob_Opmerking,
                             band.bob_InOpslag,
                             band.bob_Waarde
                        );

                } else {
                    string sql = @"UPDATE [dbo].[BandenOpslagBand]
                 SET [bob_BandenOpslagId] = @p1
                    ,[bob_KentekenGuid] = @p2
                    ,[bob_BacCode] = @p3
                    ,[bob_Merk] = @p4
                    ,[bob_Type] = @p5
                    ,[bob_Maat] = @p6
                    ,[bob_Locatie] = @p7
                    ,[bob_Seizoen] = @p8
                    ,[bob_InclusiefVelg] = @p9
                    ,[bob_Profieldiepte] = @p10
                    ,[bob_Positie] = @p11
                    ,[bob_Opmerking] = @p12
                    ,[bob_InOpslag] = @p13
                    ,[bob_Waarde] = @p14
               WHERE bob_BandenOpslagBandId = @p0";

                    // @p0 is the row id used in the WHERE clause, and @p1 to @p14 follow the SET
                    // order.
                    DbSession.ExecuteNonQuery( sql,
                              band.bob_BandenOpslagBandId,
                              -1, // bij een update moet de waarde een niet herkende waarde zijn, er wordt namelijk nooit (en mag ook nooit hebben) een nieuw record aangemaakt binnen EasyWork
                             band.bob_KentekenGuid,
                             band.bob_BacCode,
                             band.bob_Merk,
                             band.bob_Type,
                             band.bob_Maat,
                             band.bob_Locatie,
                             band.bob_Seizoen,
                             band.bob_InclusiefVelg,
                             band.bob_Profieldiepte,
                             band.bob_Positie,
                             band.bob_Opmerking,
                             band.bob_InOpslag,
                             band.bob_Waarde
                        );

                }
            }
        }

        public void VerwijderBanden(Guid kentekenGuid, bool inOpslag)
        {

            string sql = "DELETE FROM BandenOpslagBand WHERE (bob_KentekenGuid = @p0 AND bob_InOpslag = @p1)";
            // The flag is passed as 1 or 0 here, while GetBanden passes the bool itself.
            DbSession.ExecuteNonQuery( sql, kentekenGuid, inOpslag ? 1 : 0);
        }

        public bool HeeftBandenGewisseld( Guid kentekenGuid )
        {
            
            // ISNULL turns a NULL flag into 0, so an unset flag reads as false.
            string sql = "SELECT ISNULL(ken_BandenGewisseld, 0) FROM Kenteken WHERE (ken_Guid = @p0)";
            DataRow row = DbSession.GetFirstDataRow( sql, kentekenGuid );
            // An unknown Guid also gives false.
            if ( row == null )
                return false;

            // The cast requires the column to come back as a bool.
            return (bool) row[0];
        }

        public int SetBandenGewisseld( Guid kentekenGuid, bool gewisseld = true )
        {

            string sql = "UPDATE Kenteken SET ken_BandenGewisseld = @p1 WHERE (ken_Guid = @p0)";
            // Returns the number of rows updated, which is 0 when no Kenteken has this Guid.
            return DbSession.ExecuteNonQuery( sql, kentekenGuid, gewisseld );
        }

    }
}
