/*
 * Holds one lazily created SqlConnection for a connection string and opens it on demand, recording
 * the last open failure instead of throwing.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DB
{
    /// <summary>
    /// 数据库连接
    /// </summary>
    public class DbConnection
    {
        private SqlConnection _Connect;
        private string _connString;
        private string m_LastError;

        /// <summary>
        /// Static, so every construction overwrites it for all instances, while each instance keeps
        /// its own copy in _connString.
        /// </summary>
        public static string ConnString = My.MySettings.Default.MSsql_conn2;

        public DbConnection(string cstring)
        {
            if (!string.IsNullOrEmpty(cstring))
                ConnString = cstring;
            else
                ConnString = My.MySettings.Default.MSsql_conn2;
            _connString = ConnString;
        }

        /// <summary>
        /// 返回一个连接对象
        /// </summary>
        public SqlConnection ConnObj
        {
            get
            {
                // Created on first access from the string captured at construction and kept for
                // the life of the object.
                if (_Connect is null)
                    _Connect = new SqlConnection(_connString);

                return _Connect;
            }
        }

        /// <summary>
        /// 连接数据库
        /// </summary>
        public bool Connect()
        {
            m_LastError = "";
            try
            {
                // Any state other than Open triggers Open, and an already open connection is
                // reused as is.
                if (ConnObj.State != ConnectionState.Open)
                    ConnObj.Open();

                return true;
            }
            catch (Exception ex)
            {
                m_LastError = "数据库连接错误：" + ex.Message;
                return false;
            }
        }

        /// <summary>
        /// 返回上次错误信息
        /// </summary>
        public string LastError
        {
            get
            {
                return m_LastError;
            }
        }
    }
}
