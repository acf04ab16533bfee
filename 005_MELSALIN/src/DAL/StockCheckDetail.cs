/*
 * Stores the lines of a stock check in StockCheckDetail, each tied to its header by OrderID and
 * holding CheckCount and StockCount for one WareID. Inserts and the delete of all lines of one
 * order are only built as SQLTranText objects. That lets them run inside the same list as the
 * header statements given to a transaction executor such as StockCheck.ExecSqlTran. GetList reads
 * rows with a raw filter and maps them to models in a single pass.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:StockCheckDetail（库存盘点明细）
	/// </summary>
	public class StockCheckDetail
	{
        public StockCheckDetail()
        {
        }

        #region  BasicMethod

		public bool Exists(string ID)
		{
			// This tests the line key ID, not the parent OrderID.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from StockCheckDetail");
			strSql.Append(" where ID= @ID");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionAdd(MELSALIN.Model.StockCheckDetail model)
		{
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into StockCheckDetail(");
            strSql.Append("ID,OrderID,WareID,WareName,Unit,Material,Spec,CheckCount,StockCount)");
            strSql.Append(" values (");
            strSql.Append("@ID,@OrderID,@WareID,@WareName,@Unit,@Material,@Spec,@CheckCount,@StockCount)");
            // CheckCount and StockCount are sent as SQL money, a decimal type that keeps four
            // fractional digits. OrderID links the line to its StockCheck header row.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@Material", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@CheckCount", SqlDbType.Money,8),
					new SqlParameter("@StockCount", SqlDbType.Money,8)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.OrderID;
            parameters[2].Value = model.WareID;
            parameters[3].Value = model.WareName;
            parameters[4].Value = model.Unit;
            parameters[5].Value = model.Material;
            parameters[6].Value = model.Spec;
            parameters[7].Value = model.CheckCount;
            parameters[8].Value = model.StockCount;
            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
		}

		/// <summary>
		/// 删除一张盘点单的明细
		/// </summary>
        public DbHelperSQL.SQLTranText SqlToTransactionDelete(string OrderID)
		{
			// One statement removes every line of one order. An OrderID with no lines simply
			// deletes nothing.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete StockCheckDetail ");
			strSql.Append(" where OrderID=@OrderID");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.Char,17)			};
			parameters[0].Value = OrderID;

            return new DbHelperSQL.SQLTranText(strSql.ToString(), parameters);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.StockCheckDetail> GetList(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM StockCheckDetail ");
            // strWhere goes in verbatim after where. Blank text returns the lines of all orders,
            // and null throws in Trim.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            List<MELSALIN.Model.StockCheckDetail> EntityList = new List<MELSALIN.Model.StockCheckDetail>();
            // Each row is mapped straight into a new model. No rows gives an empty list.
            foreach (DataRow row in DbHelperSQL.Query(strSql.ToString()).Tables[0].Rows)
            {
                MELSALIN.Model.StockCheckDetail model = new MELSALIN.Model.StockCheckDetail();
                model.ID = ConvertObject.GetString(row["ID"]);
                model.OrderID = ConvertObject.GetString(row["OrderID"]);
                model.WareID = ConvertObject.GetString(row["WareID"]);
                model.WareName = ConvertObject.GetString(row["WareName"]);
                model.Unit = ConvertObject.GetString(row["Unit"]);
                model.Material = ConvertObject.GetString(row["Material"]);
                model.Spec = ConvertObject.GetString(row["Spec"]);
                model.CheckCount = ConvertObject.GetDecimal(row["CheckCount"]);
                model.StockCount = ConvertObject.GetDecimal(row["StockCount"]);
                EntityList.Add(model);
            }
            return EntityList;
        }
        #endregion
	}
}
