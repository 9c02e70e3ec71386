/*
 * Holds the logged-in user from the OptieGebruikers table and checks passwords for that user.
 * CheckNaam loads a row by login name into the properties, or resets them to the not-logged-in
 * state, and GetUser and CheckPassword both depend on it. Passwords are compared after an XOR
 * transform with a fixed key. The SettingsFactory created in the constructor reads UserId and
 * OpstartFiliaal from this instance on each call.
 */
using Prinevia.Common.Data;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;




namespace Prinevia.EasyWork.Business.Core
{
    public class UserFactory
    {
        Common.Data.IDbSessionFactory _dbsf;

        public Int16 OpstartFiliaal { get; private set; }
        public Int16 UserId { get; private set; }

        public String FullName { get; private set; }
        public String Password { get; private set; }
        public String Name { get; private set; }
        public Boolean ToonPopupBijAwijkendFiliaal { get; private set; }

        public List<Int16> ToegestaneFilialen { get; private set; }

        public Boolean SuperUser { get; private set; }

        public SettingsFactory Settings { get; private set; }

        /// <summary>
        /// Key that Han combines with input text in CodeerHan and CheckPassword.
        /// </summary>
        private const String Hbal ="XOR_KEY_PLACEHOLDER";

        public UserFactory(Common.Data.IDbSessionFactory dbSessionFactory)
        {
            _dbsf = dbSessionFactory;
            // Passes this instance so settings follow whichever user is loaded later.
            Settings = new SettingsFactory(_dbsf, this);
            ClearValues();
        }

        

        private void ClearValues()
        {
            FullName = String.Empty;
            Password = String.Empty;
            Name = String.Empty;
            // -1 marks no loaded user; SettingsFactory sends it to the database as the wildcard 0.
            UserId = -1;
            OpstartFiliaal = -1;
            ToegestaneFilialen = null;
            ToonPopupBijAwijkendFiliaal = false;
            SuperUser = false;
        }

        /// <summary>
        /// Replaces all user properties as a side effect: a found row fills them, an unknown name
        /// resets them.
        /// </summary>
        public Boolean CheckNaam(String loginName)
        {
            using (IDbSession dbSession = _dbsf.OpenSession())
            {
                var sql = @"
SELECT  *
FROM    OptieGebruikers
WHERE   (gebr_Naam = @p0)
";


                DataRow dr = dbSession.GetFirstDataRow(sql, loginName);

                if (dr != null)
                {
                    SetValues(dr);
                    return true;
                }
                else
                {
                    ClearValues();
                    return false;
                }

            }
        }


        public Boolean GetUser(string loginName)
        {
            if (CheckNaam(loginName))
            {
                return true;
            }
            else
            {
                throw new Exception("Error: User not found!");
            }

            
        }

        private List<Int16> getShortListFromString(string lijst)
        {
            // Splitting an empty string yields one empty element, which is returned as an empty
            // list; "1,2" becomes [1, 2].
            var arr = lijst.Split(',');

            if (arr.Length == 0 || String.IsNullOrEmpty(arr[0]))
            {
                return new List<short>();
            }
            else
            {
                return ((from a in arr select Convert.ToInt16(a)).ToList());
            }
        }


        private void SetValues(DataRow dr)
        {
            FullName = dr["gebr_Naam"].ToString();
            Password = dr["gebr_Password"].ToString();
            Name = dr["gebr_Naam"].ToString();
            UserId = Convert.ToInt16(dr["gebr_UserId"]);
            OpstartFiliaal = Convert.ToInt16(dr["gebr_OpstartFiliaal"]);
            ToegestaneFilialen = getShortListFromString(dr["gebr_ToegestaneFilialen"].ToString());
            ToonPopupBijAwijkendFiliaal = Convert.ToBoolean(dr["gebr_ToonPopupBijAwijkendFiliaal"]);
            // Reset on each load; only CheckPassword sets it again.
            SuperUser = false;
        }

        

        public static String CodeerHan(String input)
        {
            return Han(input, Hbal);
        }

        /// <summary>
        /// XORs each character of s1 with the character of s2 at the same index modulo s2's length;
        /// applying it twice with the same key returns the input.
        /// </summary>
        static String Han(String s1, String s2)
        {
            return new String(s1.Select((k, x) => (Char)(k ^ s2[x % s2.Length])).ToArray());
        }

        String PasswordSU()
        {
            return new String((new Int32[] { 0x01, 0x02, 0x03, 0x04, 0x05, 0x06, 0x07, 0x08, 0x09 }).Select(k => (Char)k).ToArray());
        }

        /// <summary>
        /// The password is transformed with Han before any comparison, so stored passwords are kept
        /// in their transformed form. If the input matches PasswordSU, the "System" user is loaded
        /// and marked SuperUser, and false is returned when no such user exists. Otherwise the
        /// transformed input is compared, ignoring case, with the stored password of the user
        /// currently loaded.
        /// </summary>
        public Boolean CheckPassword(String password)
        {
            if (this.PasswordSU() == Han(password,Hbal))
            {
                if (CheckNaam("System"))
                {
                    SuperUser = true;
                    return true;
                }
            }
            else return Password.ToUpper().Equals(Han(password, Hbal).ToUpper());
            return false;
        }

    }
}
