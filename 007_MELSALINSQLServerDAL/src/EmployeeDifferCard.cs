/*
 * Moves EmployeeDifferCard rows between the SQL Server table and MELSALIN.Model.EmployeeDifferCard
 * objects, sending parameterized SQL through DbHelperSQL. Exists, Add, Update, Delete and
 * GetModel(string) each work on one row chosen by its fixed-width 17-character ID. GetDataSet and
 * GetList instead fetch every row that matches a condition string from the caller. Every read ends
 * in the private GetModel(DataRow), which converts each column with ConvertObject. A new column
 * must therefore be added to the insert, the update and that mapper together. The class has no
 * fields, so each call stands alone.
 */
using System;
using System.Data; 
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:EmployeeDifferCard
    /// </summary>
    public class EmployeeDifferCard:IEmployeeDifferCard
    {
        public EmployeeDifferCard()
        {}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from EmployeeDifferCard");
            strSql.Append(" where ID=@ID ");
            // The key is bound as Char(17), the same type and width the table's ID parameter uses
            // in Add, Update and Delete.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            // The count(1) query is handed to DbHelperSQL.Exists, which turns that count into the
            // returned bool.
            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EmployeeDifferCard model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("insert into EmployeeDifferCard(");
            strSql.Append("ID,ShopID,CardID,CardPwd,OwnCardMan,MaxHighDicountValue,Remark)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ShopID,@CardID,@CardPwd,@OwnCardMan,@MaxHighDicountValue,@Remark)");
            // The array follows the column list above. Values are then assigned by index, so
            // adding a column means editing the column list, the VALUES list, this array and the
            // indices below in step.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CardID", SqlDbType.VarChar,50),
					new SqlParameter("@CardPwd", SqlDbType.VarChar,50),
					new SqlParameter("@OwnCardMan", SqlDbType.VarChar,50),
					new SqlParameter("@MaxHighDicountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.CardID;
            parameters[3].Value = model.CardPwd;
            parameters[4].Value = model.OwnCardMan;
            // MaxHighDicountValue is sent as SQL money and read back through
            // ConvertObject.GetDecimal in the row mapper.
            parameters[5].Value = model.MaxHighDicountValue;
            parameters[6].Value = model.Remark;

            // The whole model is inserted, including the caller-supplied ID; this method generates
            // no key.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EmployeeDifferCard model)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("update EmployeeDifferCard set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("CardID=@CardID,");
            strSql.Append("CardPwd=@CardPwd,");
            strSql.Append("OwnCardMan=@OwnCardMan,");
            strSql.Append("MaxHighDicountValue=@MaxHighDicountValue,");
            strSql.Append("Remark=@Remark");
            strSql.Append(" where ID=@ID ");
            // Unlike Add, the key comes last in this array. The six SET values take indices 0 to 5
            // and the ID takes index 6. SqlClient binds by name, but the index assignments below
            // must still follow this array's order.
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CardID", SqlDbType.VarChar,50),
					new SqlParameter("@CardPwd", SqlDbType.VarChar,50),
					new SqlParameter("@OwnCardMan", SqlDbType.VarChar,50),
					new SqlParameter("@MaxHighDicountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@ID", SqlDbType.Char,17)};
            parameters[0].Value = model.ShopID;
            parameters[1].Value = model.CardID;
            parameters[2].Value = model.CardPwd;
            parameters[3].Value = model.OwnCardMan;
            parameters[4].Value = model.MaxHighDicountValue;
            parameters[5].Value = model.Remark;
            // ID appears only in the WHERE clause, so an update can never change a row's key.
            parameters[6].Value = model.ID;

            // The statement changes nothing when no row has this ID, and the method returns void
            // either way.
            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            StringBuilder strSql=new StringBuilder();
            // T-SQL accepts delete without FROM, so this removes the row whose ID matches.
            strSql.Append("delete EmployeeDifferCard ");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
            parameters[0].Value = ID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EmployeeDifferCard GetModel(string ID)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * From EmployeeDifferCard");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.EmployeeDifferCard model=new MELSALIN.Model.EmployeeDifferCard();
            // The lookup uses the same key as Exists, so at most one row is expected.
            DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
            // Only the first row is mapped. An empty result returns null, so callers must check
            // before using the model.
            if(ds.Tables[0].Rows.Count>0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
                
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM EmployeeDifferCard ");
            // strWhere must not be null, because Trim is called on it. An empty or whitespace-only
            // string selects the whole table. Any other text is appended after " where ", so
            // "ShopID='S01'" produces select * FROM EmployeeDifferCard where ShopID='S01'.
            if(strWhere.Trim()!="")
            {
                strSql.Append(" where "+strWhere);
            }
            // No parameters go with this query, so every value has to be written into strWhere
            // itself.
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// Applies GetDataSet's condition rules, then maps each row. When nothing matches, the
        /// result is an empty list rather than null.
        /// </summary>
        public IList<MELSALIN.Model.EmployeeDifferCard> GetList(string strWhere)
        {
            DataSet ds = GetDataSet(strWhere);
            return GetList(ds);
        }

        #endregion
        /// <summary>
        /// Rows of the first table are converted in the order the query returned them; no sorting
        /// is added.
        /// </summary>
        private IList<MELSALIN.Model.EmployeeDifferCard> GetList(DataSet ds)
        {
            List<MELSALIN.Model.EmployeeDifferCard> modelList = new List<MELSALIN.Model.EmployeeDifferCard>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }

        /// <summary>
        /// This mapper is shared by GetModel(string) and GetList. It reads columns by name, so
        /// select * must keep returning all seven of them. How DBNull or empty values come out is
        /// decided by ConvertObject.
        /// </summary>
        private MELSALIN.Model.EmployeeDifferCard GetModel(DataRow row)
        {
            MELSALIN.Model.EmployeeDifferCard model = new MELSALIN.Model.EmployeeDifferCard();
            model.ID= ConvertObject.GetString(row["ID"]);
            model.ShopID= ConvertObject.GetString(row["ShopID"]);
            model.CardID= ConvertObject.GetString(row["CardID"]);
            model.CardPwd= ConvertObject.GetString(row["CardPwd"]);
            model.OwnCardMan= ConvertObject.GetString(row["OwnCardMan"]);
            model.MaxHighDicountValue= ConvertObject.GetDecimal(row["MaxHighDicountValue"]);
            model.Remark= ConvertObject.GetString(row["Remark"]);
            return model;
        }


    }
}
