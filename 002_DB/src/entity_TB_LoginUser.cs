/*
 * Carries one login user record as plain get/set properties, with a pair of constants per stored
 * column giving its OleDbType and length. CheckLogin has no such pair. The setters store values as
 * given, so nothing here enforces the lengths in the COL_LEN constants.
 */
using System.Data.OleDb;

namespace DB
{
    public class entity_TB_LoginUser
    {
        private string _ABCDEF;
        private byte _Default;
        private string _Pass;
        private string _QWERTOP;
        private string _Userid;
        private string _UserName;
        private bool _CheckLogin;
        /// <summary>
        /// Each COL_TYPE_ constant pairs with the COL_LEN_ constant below it, and both are named
        /// after the property they describe, in upper case.
        /// </summary>
        public const OleDbType COL_TYPE_ABCDEF = OleDbType.WChar;
        public const int COL_LEN_ABCDEF = 255;
        public const OleDbType COL_TYPE_DEFAULT = OleDbType.UnsignedTinyInt;
        public const int COL_LEN_DEFAULT = 4;
        public const OleDbType COL_TYPE_PASS = OleDbType.WChar;
        public const int COL_LEN_PASS = 50;
        public const OleDbType COL_TYPE_QWERTOP = OleDbType.WChar;
        public const int COL_LEN_QWERTOP = 10;
        public const OleDbType COL_TYPE_USERID = OleDbType.WChar;
        public const int COL_LEN_USERID = 10;
        public const OleDbType COL_TYPE_USERNAME = OleDbType.WChar;
        public const int COL_LEN_USERNAME = 50;

        public string ABCDEF
        {
            get
            {
                return _ABCDEF;
            }

            set
            {
                _ABCDEF = value;
            }
        }

        /// <summary>
        /// Default is a byte, matching the unsigned tiny integer type declared for its column, so
        /// its values are limited to 0 through 255.
        /// </summary>
        public byte Default
        {
            get
            {
                return _Default;
            }

            set
            {
                _Default = value;
            }
        }

        public string Pass
        {
            get
            {
                return _Pass;
            }

            set
            {
                _Pass = value;
            }
        }

        public string QWERTOP
        {
            get
            {
                return _QWERTOP;
            }

            set
            {
                _QWERTOP = value;
            }
        }

        public string Userid
        {
            get
            {
                return _Userid;
            }

            set
            {
                _Userid = value;
            }
        }

        public string UserName
        {
            get
            {
                return _UserName;
            }

            set
            {
                _UserName = value;
            }
        }

        /// <summary>
        /// CheckLogin is a flag with no column constants, and it stays false until it is set.
        /// </summary>
        public bool CheckLogin
        {
            get
            {
                return _CheckLogin;
            }

            set
            {
                _CheckLogin = value;
            }
        }
    }

}
