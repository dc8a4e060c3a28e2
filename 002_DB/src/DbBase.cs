/*
 * Wraps one SQL Server connection to run text commands or stored procedures and return row counts,
 * booleans, scalars, DataSets, DataTables or open readers. Every public path goes through
 * CreateSqlComm, which clears the last error, opens the shared connection and attaches the
 * parameters. The calling method then executes the command and closes the connection in its
 * finally block, except the reader methods, which leave closing to the reader. Failures are not
 * thrown: they come back as 0, false or null, with the message and stack trace kept in StrError
 * until the next call.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;

namespace DB
{
    /// <summary>
    /// 数据库操作基类
    /// 操作数据库类
    /// </summary>
    public class DbBase
    {
        /// <summary>
        /// One DbConnection per instance, and all commands built here share its single
        /// SqlConnection, so calls on one instance must not overlap.
        /// </summary>
        private DbConnection Conn;
        /// <summary>
        /// Created on first load and reused by LoadDateSet and LoadDSet, with each load replacing
        /// its SelectCommand.
        /// </summary>
        private SqlDataAdapter SqlDa;
        /// <summary>
        /// Emptied by CreateSqlComm at the start of every call and set on a connection or execution
        /// failure; ExecuteBool reads it to tell a zero-row result from an error.
        /// </summary>
        private string _StrError;

        /// <summary>
        /// An empty or null connstring falls back to the configured MSsql_conn2 setting inside
        /// DbConnection.
        /// </summary>
        public DbBase(string connstring)
        {
            Conn = new DbConnection(connstring);
        }

        /// <summary>
        /// 返回当前的错误
        /// </summary>
        public string StrError
        {
            get
            {
                return _StrError;
            }
        }

        /// <summary>
        /// 执行insert,delete,update命令。成功返回受影响的行数,失败返回0
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public int ExecuteNonQuery(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return ExecuteNonQuery(OleDbCommandText, null, OleDbCommandType);
        }

        /// <summary>
        /// 执行insert,delete,update命令。成功返回受影响的行数,失败返回0
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public int ExecuteNonQuery(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            SqlCommand oCmd = CreateSqlComm(OleDbCommandText, OleDbParameters, OleDbCommandType);
            if (oCmd == null)
            {
                return 0;
            }

            try
            {
                return oCmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                _StrError = ex.Message + "\r\n" + ex.StackTrace;
                // A failure and a statement that touched no rows both give 0, and only StrError
                // tells them apart.
                return 0;
            }
            finally
            {
                // Runs after every attempt, so the connection opened by CreateSqlComm is not left
                // open by this method.
                Conn.ConnObj.Close();
            }
        }

        /// <summary>
        /// 执行insert,delete,update命令。成功返回真,失败返回假
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public bool ExecuteBool(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            // ExecuteNonQuery yields 0 on failure, so the >= 0 test alone would pass errors, and
            // the empty StrError is what rejects them. A -1 result, as SqlCommand gives for a
            // stored procedure with SET NOCOUNT ON, returns false even with no error.
            if (ExecuteNonQuery(OleDbCommandText, OleDbParameters, OleDbCommandType) >= 0 && string.IsNullOrEmpty(StrError))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// 执行insert,delete,update命令。成功返回真,失败返回假
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public bool ExecuteBool(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return ExecuteNonQuery(OleDbCommandText, null, OleDbCommandType) >= 0 && string.IsNullOrEmpty(StrError);
        }

        /// <summary>
        /// 执行一个Scalar命令。该命令只返回第一行的第一列数据。
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public object ExecuteScalar(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            object res = null;
            SqlCommand oCmd = CreateSqlComm(OleDbCommandText, OleDbParameters, OleDbCommandType);
            if (oCmd == null)
            {
                return null;
            }

            try
            {
                // SqlCommand returns null when the query yields no rows and DBNull.Value when the
                // first column holds SQL NULL, so a null result is not by itself an error.
                res = oCmd.ExecuteScalar();
            }
            catch (Exception ex)
            {
                _StrError = ex.Message + "\r\n" + ex.StackTrace;
            }
            finally
            {
                Conn.ConnObj.Close();
            }

            return res;
        }

        /// <summary>
        /// 执行一个Scalar命令。该命令只返回第一行的第一列数据。
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public object ExecuteScalar(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return ExecuteScalar(OleDbCommandText, null, OleDbCommandType);
        }

        /// <summary>
        /// 读取数据列表到DataSet中
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public DataSet LoadDateSet(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            DataSet dat;
            if (SqlDa == null)
                SqlDa = new SqlDataAdapter();

            dat = new DataSet();
            SqlDa.SelectCommand = CreateSqlComm(OleDbCommandText, OleDbParameters, OleDbCommandType);
            if (SqlDa.SelectCommand is null)
            {
                return null;
            }

            try
            {
                SqlDa.Fill(dat);
            }
            catch (Exception ex)
            {
                // On a query error the new, table-less DataSet is still returned rather than null,
                // and the message is also written to the console.
                _StrError = ex.Message + "\r\n" + ex.StackTrace;
                Console.WriteLine(_StrError);
            }
            finally
            {
                Conn.ConnObj.Close();
                SqlDa.Dispose();
            }

            return dat;
        }

        /// <summary>
        /// 读取数据
        /// </summary>
        /// <param name="dat"></param>
        /// <param name="dname">数据表的名字</param>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public DataSet LoadDSet(DataSet dat, string dname, string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            try
            {
                // Empties the target table first so Fill replaces its rows instead of appending.
                // The exception raised when dat is null or has no table named dname is ignored,
                // and a missing table is then created by Fill.
                dat.Tables[dname].Clear();
            }
            catch (Exception)
            {
            }

            if (SqlDa == null)
                SqlDa = new SqlDataAdapter();

            SqlDa.SelectCommand = CreateSqlComm(OleDbCommandText, OleDbParameters, OleDbCommandType);
            if (SqlDa.SelectCommand is null)
            {
                return null;
            }

            try
            {
                SqlDa.Fill(dat, dname);
            }
            catch (Exception ex)
            {
                _StrError = ex.Message + "\r\n" + ex.StackTrace;
                Console.WriteLine(_StrError);
            }
            finally
            {
                Conn.ConnObj.Close();
                SqlDa.Dispose();
            }

            // Null only on connection failure; otherwise the caller's own DataSet comes back, even
            // after a query error.
            return dat;
        }

        /// <summary>
        /// 读取数据列表到DataSet中
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public DataSet LoadDateSet(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return LoadDateSet(OleDbCommandText, null, OleDbCommandType);
        }

        /// <summary>
        /// 读取数据。
        /// </summary>
        /// <param name="dat">DataSet的名字</param>
        /// <param name="dname">数据表的名字</param>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure)</param>
        public DataSet LoadDSet(DataSet dat, string dname, string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return LoadDSet(dat, dname, OleDbCommandText, null, OleDbCommandType);
        }

        /// <summary>
        /// 打开数据库并返回一个DataTable对象
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">Text or Storeprocedure 执行类型</param>
        public DataTable Loadtable(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            // Both connection and query failures end in null here, because a failed query leaves
            // the DataSet with no tables. For a batch with several result sets, only the first
            // table is returned.
            var ds = LoadDateSet(OleDbCommandText, null, OleDbCommandType);
            if (ds != null)
            {
                if (ds.Tables.Count > 0)
                {
                    return ds.Tables[0];
                }
            }

            return null;
        }

        /// <summary>
        /// 获取一个连接对象
        /// </summary>
        public SqlConnection getconn()
        {
            // The returned connection is the same object this instance opens and closes on each
            // call, so opening or closing it outside affects them.
            return Conn.ConnObj;
        }

        /// <summary>
        /// 生成一个SqlCommand对象
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">执行类型(文本,存储过程)</param>
        public SqlCommand CreateSqlComm(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            SqlCommand OleDbComm = new SqlCommand();
            _StrError = "";
            // Connect opens the shared connection if it is not already open. It stays open for the
            // caller, which must close it.
            if (!Conn.Connect())
            {
                _StrError = Conn.LastError;
                return null;
            }

            OleDbComm.Connection = Conn.ConnObj;
            OleDbComm.CommandType = OleDbCommandType;
            OleDbComm.CommandText = OleDbCommandText;
            // Commands running longer than 5 seconds raise a timeout exception, which the callers
            // record in StrError.
            OleDbComm.CommandTimeout = 5;

            AddParameters(OleDbComm, OleDbParameters);
            return OleDbComm;
        }

        /// <summary>
        /// 生成一个SqlCommand对象
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">文本(text) or 存储过程(Storeprocedure) 执行类型</param>
        public SqlCommand CreateSqlComm(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return CreateSqlComm(OleDbCommandText, null, OleDbCommandType);
        }

        /// <summary>
        /// 生成一个SqlCommand对象
        /// </summary>
        public object CreateSqlComm()
        {
            return CreateSqlComm("", null, CommandType.Text);
        }

        /// <summary>
        /// 添加参数到Command对象中
        /// </summary>
        /// <param name="SqlComm"></param>
        /// <param name="OleDbParameters"></param>
        public void AddParameters(SqlCommand SqlComm, ArrayList OleDbParameters)
        {
            // A null list makes the comparison false, so no parameters are added.
            if (OleDbParameters?.Count > 0)
            {
                // Every element must be a SqlParameter. The foreach cast throws
                // InvalidCastException for any other type, and this method does not catch it.
                foreach (SqlParameter Param in OleDbParameters)
                    SqlComm.Parameters.Add(Param);
            }
        }

        /// <summary>
        /// 执行一个SELECT命令。返回对象
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="OleDbParameters"></param>
        /// <param name="CommandType">执行类型(文本,存储过程)</param>
        public SqlDataReader CreateOleDbDataReader(string OleDbCommandText, ArrayList OleDbParameters, CommandType OleDbCommandType = CommandType.Text)
        {
            SqlCommand Command = CreateSqlComm(OleDbCommandText, OleDbParameters, OleDbCommandType);
            if (Command is null)
            {
                return null;
            }

            try
            {
                // CloseConnection makes closing the reader also close the shared connection, so
                // the caller must close the reader. Until then, any other call on this instance
                // would close the connection under the reader in its finally block.
                return Command.ExecuteReader(CommandBehavior.CloseConnection);
            }
            catch (Exception ex)
            {
                _StrError = ex.Message + "\r\n" + ex.StackTrace;
                // The connection is closed here directly because no reader exists to close it.
                Conn.ConnObj.Close();
                return null;
            }
        }

        /// <summary>
        /// 执行一个SELECT命令。返回对象
        /// </summary>
        /// <param name="OleDbCommandText"></param>
        /// <param name="CommandType">执行类型(文本,存储过程)</param>
        public SqlDataReader CreateOleDbDataReader(string OleDbCommandText, CommandType OleDbCommandType = CommandType.Text)
        {
            return CreateOleDbDataReader(OleDbCommandText, null, OleDbCommandType);
        }
    }
}
