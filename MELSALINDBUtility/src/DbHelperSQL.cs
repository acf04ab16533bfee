/*
 * Static SQL Server helpers, each of which opens its own connection from connectionString, runs
 * one command and disposes it. PrepareCommand sets up text commands: it opens the connection if
 * needed, attaches an optional transaction and turns null input values into DBNull. Stored
 * procedures go through BuildCommand instead. GetSingle maps both "no result" and a NULL value to
 * null, which GetMaxID and Exists rely on. ExecuteSqlTran runs a list of statements inside one
 * transaction, and its ArrayList overload wraps plain strings for it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;

namespace MELSALIN.DBUtility
{
    /// <summary>
    /// SQL Server 数据访问基础类
    /// </summary>
    public abstract class DbHelperSQL
    {
        /// <summary>
        /// 数据库连接字符串: 程序配置文件 appSettings 的 ConnectionString 项 (FrmConn 修改它)
        /// </summary>
        public static string connectionString = ConfigurationManager.AppSettings["ConnectionString"];

        /// <summary>
        /// 事务中的一条语句及其参数
        /// </summary>
        public class SQLTranText
        {
            public string SQL;
            /// <summary>
            /// May be null, as the ArrayList overload passes it; PrepareCommand then adds no
            /// parameters.
            /// </summary>
            public SqlParameter[] cmdParms;

            public SQLTranText(string sql, SqlParameter[] cmdParms)
            {
                this.SQL = sql;
                this.cmdParms = cmdParms;
            }
        }

        /// <summary>
        /// 取某字段的最大值加一, 作为新记录的编号
        /// </summary>
        public static int GetMaxID(string FieldName, string TableName)
        {
            // On an empty table, max() is NULL and NULL + 1 is NULL, so GetSingle returns null and
            // the result is 1. With a current maximum of 41, the result is 42.
            object obj = GetSingle("select max(" + FieldName + ")+1 from " + TableName);
            return obj == null ? 1 : int.Parse(obj.ToString());
        }

        /// <summary>
        /// 是否存在 (select count(1) ... 的结果大于零)
        /// </summary>
        public static bool Exists(string strSql, params SqlParameter[] cmdParms)
        {
            object obj = GetSingle(strSql, cmdParms);
            // Convert.ToInt64 accepts the integer that a count query returns. A null result counts
            // as not existing.
            return obj != null && Convert.ToInt64(obj) > 0;
        }

        /// <summary>
        /// 执行SQL语句，返回影响的记录数
        /// </summary>
        public static int ExecuteSql(string SQLString, params SqlParameter[] cmdParms)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            using (SqlCommand cmd = new SqlCommand())
            {
                PrepareCommand(cmd, connection, null, SQLString, cmdParms);
                int rows = cmd.ExecuteNonQuery();
                // Clearing detaches the SqlParameter objects, which can belong to only one command
                // at a time, so callers may reuse them.
                cmd.Parameters.Clear();
                return rows;
            }
        }

        /// <summary>
        /// 在一个事务中执行多条SQL语句, 全部成功时提交并返回 true, 否则回滚并抛出异常
        /// </summary>
        public static bool ExecuteSqlTran(List<SQLTranText> SQLStringList)
        {
            using (SqlConnection conn = new SqlConnection(connectionString))
            {
                // The connection is opened here because BeginTransaction requires an open
                // connection. PrepareCommand then sees it open and leaves it as it is.
                conn.Open();
                using (SqlTransaction trans = conn.BeginTransaction())
                {
                    try
                    {
                        foreach (SQLTranText text in SQLStringList)
                        {
                            using (SqlCommand cmd = new SqlCommand())
                            {
                                // Each command gets the transaction, which SqlClient requires for
                                // commands on a connection with a pending transaction.
                                PrepareCommand(cmd, conn, trans, text.SQL, text.cmdParms);
                                cmd.ExecuteNonQuery();
                                cmd.Parameters.Clear();
                            }
                        }
                        // Commits only after every statement has run. Any exception rolls back all
                        // of them and is rethrown, so this method never returns false.
                        trans.Commit();
                        return true;
                    }
                    catch
                    {
                        trans.Rollback();
                        throw;
                    }
                }
            }
        }

        /// <summary>
        /// 在一个事务中执行多条SQL语句 (ArrayList 中的字符串)
        /// </summary>
        public static void ExecuteSqlTran(ArrayList SQLStringList)
        {
            List<SQLTranText> list = new List<SQLTranText>();
            foreach (object sql in SQLStringList)
            {
                list.Add(new SQLTranText(sql.ToString(), null));
            }
            // The boolean result is discarded; failures still surface as exceptions.
            ExecuteSqlTran(list);
        }

        /// <summary>
        /// 执行一条计算查询结果语句，返回查询结果（object）, 无结果时为 null
        /// </summary>
        public static object GetSingle(string SQLString, params SqlParameter[] cmdParms)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            using (SqlCommand cmd = new SqlCommand())
            {
                PrepareCommand(cmd, connection, null, SQLString, cmdParms);
                object obj = cmd.ExecuteScalar();
                cmd.Parameters.Clear();
                // No row yields null, and a NULL column yields DBNull.Value; both become null
                // here.
                return (obj == null || obj == DBNull.Value) ? null : obj;
            }
        }

        /// <summary>
        /// 执行查询语句，返回DataSet
        /// </summary>
        public static DataSet Query(string SQLString, params SqlParameter[] cmdParms)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            using (SqlCommand cmd = new SqlCommand())
            {
                PrepareCommand(cmd, connection, null, SQLString, cmdParms);
                using (SqlDataAdapter da = new SqlDataAdapter(cmd))
                {
                    DataSet ds = new DataSet();
                    // The result table is named ds.
                    da.Fill(ds, "ds");
                    cmd.Parameters.Clear();
                    return ds;
                }
            }
        }

        /// <summary>
        /// 执行存储过程，返回影响的行数
        /// </summary>
        public static int RunProcedure(string storedProcName, IDataParameter[] parameters)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            {
                connection.Open();
                SqlCommand command = BuildCommand(connection, storedProcName, parameters);
                // Returns the affected-row count reported by ExecuteNonQuery.
                return command.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// 执行存储过程，结果放在名为 tableName 的表中
        /// </summary>
        public static DataSet RunProcedure(string storedProcName, IDataParameter[] parameters, string tableName)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            {
                connection.Open();
                DataSet dataSet = new DataSet();
                SqlDataAdapter sqlDA = new SqlDataAdapter(BuildCommand(connection, storedProcName, parameters));
                // The procedure's results fill a table named tableName.
                sqlDA.Fill(dataSet, tableName);
                return dataSet;
            }
        }

        private static SqlCommand BuildCommand(SqlConnection connection, string storedProcName, IDataParameter[] parameters)
        {
            SqlCommand command = new SqlCommand(storedProcName, connection);
            command.CommandType = CommandType.StoredProcedure;
            // The foreach casts every element to SqlParameter. Unlike PrepareCommand, it turns a
            // null Value into DBNull whatever the parameter's direction.
            foreach (SqlParameter parameter in parameters)
            {
                if (parameter.Value == null)
                {
                    parameter.Value = DBNull.Value;
                }
                command.Parameters.Add(parameter);
            }
            return command;
        }

        private static void PrepareCommand(SqlCommand cmd, SqlConnection conn, SqlTransaction trans, string cmdText, SqlParameter[] cmdParms)
        {
            // Opens only a connection that is not already open, so the open one passed by
            // ExecuteSqlTran is reused.
            if (conn.State != ConnectionState.Open)
            {
                conn.Open();
            }
            cmd.Connection = conn;
            cmd.CommandText = cmdText;
            if (trans != null)
            {
                cmd.Transaction = trans;
            }
            cmd.CommandType = CommandType.Text;
            if (cmdParms != null)
            {
                foreach (SqlParameter parameter in cmdParms)
                {
                    // Only Input and InputOutput parameters with a null value are changed; Output
                    // and ReturnValue parameters are added as they are.
                    if ((parameter.Direction == ParameterDirection.InputOutput || parameter.Direction == ParameterDirection.Input) &&
                        (parameter.Value == null))
                    {
                        parameter.Value = DBNull.Value;
                    }
                    cmd.Parameters.Add(parameter);
                }
            }
        }
    }
}
