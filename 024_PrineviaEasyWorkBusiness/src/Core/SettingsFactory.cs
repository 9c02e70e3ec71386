/*
 * Reads and writes named option values in the OptieSettings table, scoped by user, branch and
 * device, with zero or an empty device name acting as a wildcard. The caller-scoped overloads take
 * the user and start branch from the UserFactory passed in, so their results follow whichever user
 * that factory last loaded. Every typed getter goes through the string GetSetting and parses its
 * text, and every typed setter formats its value to text and goes through the scoped SetSetting.
 * Writes try an UPDATE of the exact key first and INSERT only when no row changed.
 */
using Prinevia.Common.Data;
using System;
using Prinevia.Common;



namespace Prinevia.EasyWork.Business.Core
{
    public class SettingsFactory
    {
        Common.Data.IDbSessionFactory _dbsf;
        UserFactory _uf;

        public SettingsFactory(Common.Data.IDbSessionFactory dbSessionFactory, UserFactory userFactory)
        {
            _dbsf = dbSessionFactory;
            _uf = userFactory;
        }

        /// <summary>
        /// Rows match when each of user, branch and device equals the argument or is the wildcard
        /// (0, 0, ''), and voorDatum lies strictly between os_DatumVan and os_DatumTot. Sorting
        /// descending puts specific values before wildcards, with user weighing most. Example: for
        /// user 5 and rows with os_UserID 0 and 5, the row for user 5 sorts first and wins. A
        /// userID or filiaal of -1, which is what UserFactory holds when no user is loaded, is sent
        /// as 0 so only wildcard rows can match it.
        /// </summary>
        public String GetSetting(int userID, int filiaal, String deviceNaam, DateTime voorDatum, String setting)
        {
            using (IDbSession dbSession = _dbsf.OpenSession())

            {
                String sql = @"
SELECT  TOP (1) os_UserID, os_Filiaal, os_DeviceNaam, os_Setting, os_Value, os_DatumVan, os_DatumTot
FROM    OptieSettings
WHERE   (os_UserID = @p0 OR os_UserID = 0) AND 
        (os_Filiaal = @p1 OR os_Filiaal = 0) AND 
        (os_DeviceNaam = @p2 OR os_DeviceNaam = '') AND 
        (os_Setting = @p3) AND 
        (os_DatumVan < @p4) AND (os_DatumTot > @p4)
ORDER BY os_UserID DESC, os_Filiaal DESC, os_DeviceNaam DESC
";



                // Setting ophalen

                var dr = dbSession.GetFirstDataRow(sql, userID == -1 ? 0 : userID, filiaal == -1 ? 0 : filiaal, deviceNaam, setting, voorDatum);

                // No matching row gives null, which the typed getters turn into their default.
                if (dr != null)
                {
                    return dr["os_Value"].ToString();
                }

                return null;
            }
        }


        /// <summary>
        /// The UPDATE only touches the row with exactly this user, branch and device; it never
        /// changes a wildcard row.
        /// </summary>
        public SettingsSetKind SetSetting(int userID, int filiaal, String deviceNaam, String setting, String value)
        {

            if (setting == null)
            {
                return SettingsSetKind.NotSet;
            }
            
            using (IDbSession dbSession = _dbsf.OpenSession())

            {
                // SELECT @@ROWCOUNT in the same batch returns how many rows the UPDATE changed,
                // read back through GetFirstDataRow.
                String sql = @"
UPDATE  OptieSettings
SET     os_Value = @p4
WHERE   os_UserID = @p0 AND 
        os_Filiaal = @p1 AND 
        os_DeviceNaam = @p2 AND
        os_Setting = @p3

SELECT @@ROWCOUNT AS Affected
";


                // Opgelegde setting bijwerken

                var dr = dbSession.GetFirstDataRow(sql, userID == -1 ? 0 : userID, filiaal == -1 ? 0 : filiaal, deviceNaam, setting, value);

                // Ander setting toevoegen

                if (dr != null && Convert.ToInt32(dr["Affected"]) > 0)
                {
                    return SettingsSetKind.Updated;
                }
                else
                {
                    // The insert gives no values for os_DatumVan and os_DatumTot, and GetSetting
                    // only returns rows whose date range contains the requested date.
                    sql = @"
INSERT INTO OptieSettings
  (os_UserID, os_Filiaal, os_DeviceNaam, os_Setting, os_Value)
VALUES
  (@p0, @p1, @p2, @p3, @p4)
";
                    dbSession.ExecuteNonQuery(sql, userID == -1 ? 0 : userID, filiaal == -1 ? 0 : filiaal, deviceNaam, setting, value);
                }

                return SettingsSetKind.Inserted;
            }
        }



        #region GetSettings


        public String GetSetting(String setting, String defaultValue)
        {
            // Setting ophalen
            String value = GetSetting(setting);


            if (!String.IsNullOrEmpty(value))
            {
                return value;
            }

            else
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Uses DateTime.Now, so a setting is found only while its date range contains the current
        /// moment.
        /// </summary>
        public String GetSettingByDevice(String deviceNaam, String setting)
        {
            return GetSetting(_uf.UserId, _uf.OpstartFiliaal, deviceNaam, DateTime.Now, setting);
        }

        public String GetSetting(String setting)
        {
            // Reads with the machine name as device, so a row for this machine wins over a row
            // written by SetSetting(setting, value) with the empty device.
            return GetSetting(_uf.UserId, _uf.OpstartFiliaal, Environment.MachineName, DateTime.Now, setting);
        }

        public Decimal GetSettingDecimal(String setting, Decimal defaultValue)
        {

            // Setting ophalen
            Decimal? value = GetSettingDecimal(setting);


            if (value != null)
            {
                return Convert.ToDecimal(value);
            }

            else
            {
                return defaultValue;
            }
        }

        public Decimal? GetSettingDecimal(String setting)
        {

            // Setting ophalen
            String value = GetSetting(setting);

            Decimal result = 0;

            // TryParse uses the current culture and fails on null or empty input, so a missing
            // setting and unparsable text both yield null.
            if (Decimal.TryParse(value, out result))
            {
                return result;

            }
            else
            {
                return null;
            }

 
        }


        public int GetSettingInt(String setting, int defaultValue)
        {

            // Setting ophalen
            int? value = GetSettingInt(setting);


            if (value != null)
            {
                return Convert.ToInt32(value);
            }

            else
            {
                return defaultValue;
            }
        }

        public int? GetSettingInt(String setting)
        {

            // Setting ophalen
            String value = GetSetting(setting);

            int result = 0;

            // Text such as "12.0" or "abc" fails to parse and yields null, so the overload taking
            // a default returns that default.
            if (Int32.TryParse(value, out result))
            {
                return result;

            }
            else
            {
                return null;
            }


        }


        public Boolean GetSettingBoolean(String setting, Boolean defaultValue)
        {
            // Setting ophalen
            Boolean? value = GetSettingBoolean(setting);


            if (value != null)
            {
                return Convert.ToBoolean(value);
            }

            else
            {
                return defaultValue;
            }
        }


        public Boolean? GetSettingBoolean(String setting)
        {

            // Setting ophalen
            String value = GetSetting(setting);


            if (!String.IsNullOrEmpty(value))
            {

                // Empty text is caught above, so String2Boolean only ever receives non-empty text.
                return StringFunctions.String2Boolean(value, false);
            }

            else
            {
                return null;
            }
        }



        public T GetSettingObject<T>(String setting, T defaultValue)
        {

            // Setting ophalen
            T value = GetSettingObject<T>(setting);


            if (value != null)
            {
                return value;
            }

            else
            {
                return defaultValue;
            }
        }


        public T GetSettingObject<T>(String setting)
        {

            // Setting ophalen
            String value = GetSetting(setting);


            if (!String.IsNullOrEmpty(value))
            {
                // The stored text is read as JSON, the same format SetSettingObject writes.
                return SerializationFunctions.DeserializeJSON<T>(value);
            }

            else
            {
                return default(T);
            }
        }
        #endregion

        #region Set settings

        public SettingsSetKind SetSettingByDevice(String deviceNaam, String setting, String value)
        {
            return SetSetting(_uf.UserId, _uf.OpstartFiliaal, deviceNaam, setting, value);
        }

        public SettingsSetKind SetSetting(String setting, String value)
        {
            // Writes with the empty device, which GetSetting treats as a wildcard on every
            // machine.
            return SetSetting(_uf.UserId, _uf.OpstartFiliaal, "", setting, value);
        }

        public SettingsSetKind SetSettingDecimal(String setting, Decimal value)
        {
            // Uses the current culture, the same one GetSettingDecimal parses with.
            return SetSetting(setting, value.ToString());
        }

        public SettingsSetKind SetSettingInt(String setting, int value)
        {
            return SetSetting(setting, value.ToString());
        }

        public SettingsSetKind SetSettingBoolean(String setting, Boolean value)
        {
            // Writes lowercase "true" or "false" as the stored text.
            return SetSetting(setting, value ? "true" : "false");
        }

        public SettingsSetKind SetSettingObject(String setting, Object value)
        {
            return SetSetting(setting, SerializationFunctions.SerializeJSON(value));
        }




        #endregion

    }



    /// <summary>
    /// Result of SetSetting; NotSet is returned only when the setting name is null.
    /// </summary>
    public enum SettingsSetKind
    {
        Inserted = 0,
        Updated = 1,
        NotSet = 99
    }


}
