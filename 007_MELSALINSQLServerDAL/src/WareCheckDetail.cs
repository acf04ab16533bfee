/*
 * Persists WareCheckDetail rows, each keyed by WareCheckDetailID and linked to a WareCheckID. Each
 * row records a ware's name, spec and unit alongside two decimal quantities, StockAmount and
 * CheckAmount. Each method builds one statement in a StringBuilder, binds its values as
 * SqlParameters and runs it through DbHelperSQL, so calls share no state. Add and Update send the
 * same eight columns. Reads go through GetDataSet or a keyed query and end in the private
 * GetModel(DataRow), which turns one row into a MELSALIN.Model.WareCheckDetail.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:WareCheckDetail
	/// </summary>
	public class WareCheckDetail:IWareCheckDetail
	{
		public WareCheckDetail()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string WareCheckDetailID)
		{
			// Counts rows with this WareCheckDetailID; DbHelperSQL.Exists decides the bool from
			// that count.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareCheckDetail");
			strSql.Append(" where WareCheckDetailID=@WareCheckDetailID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckDetailID", SqlDbType.Char,50)			};
			parameters[0].Value = WareCheckDetailID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareCheckDetail model)
		{
			// All eight columns are written. The column list, the placeholders, the parameter
			// array and the indexes below must stay aligned in the same order.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareCheckDetail(");
			strSql.Append("WareCheckDetailID,WareCheckID,WareID,WareName,Spec,Unit,StockAmount,CheckAmount)");
			strSql.Append(" values (");
			strSql.Append("@WareCheckDetailID,@WareCheckID,@WareID,@WareName,@Spec,@Unit,@StockAmount,@CheckAmount)");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@StockAmount", SqlDbType.Decimal,9),
					new SqlParameter("@CheckAmount", SqlDbType.Decimal,9)};
			// Index n must always point at the parameter named for the property set here; a
			// shifted index would write a value into the wrong column.
			parameters[0].Value = model.WareCheckDetailID;
			parameters[1].Value = model.WareCheckID;
			parameters[2].Value = model.WareID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.Spec;
			parameters[5].Value = model.Unit;
			parameters[6].Value = model.StockAmount;
			parameters[7].Value = model.CheckAmount;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareCheckDetail model)
		{
			// WareCheckDetailID is used only to find the row, so the key itself cannot be changed
			// here. Every other column is overwritten with the model's values.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update WareCheckDetail set ");
			strSql.Append("WareCheckID=@WareCheckID,");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("Spec=@Spec,");
			strSql.Append("Unit=@Unit,");
			strSql.Append("StockAmount=@StockAmount,");
			strSql.Append("CheckAmount=@CheckAmount");
			strSql.Append(" where WareCheckDetailID=@WareCheckDetailID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckDetailID", SqlDbType.Char,17),
					new SqlParameter("@WareCheckID", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,50),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@StockAmount", SqlDbType.Decimal,9),
					new SqlParameter("@CheckAmount", SqlDbType.Decimal,9)};
			// Parameter 0 feeds the where clause; the rest feed the set list.
			parameters[0].Value = model.WareCheckDetailID;
			parameters[1].Value = model.WareCheckID;
			parameters[2].Value = model.WareID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.Spec;
			parameters[5].Value = model.Unit;
			parameters[6].Value = model.StockAmount;
			parameters[7].Value = model.CheckAmount;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string WareCheckDetailID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Deletes a single detail row by key; an unknown ID deletes nothing.
			strSql.Append("delete WareCheckDetail ");
			strSql.Append(" where WareCheckDetailID=@WareCheckDetailID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckDetailID", SqlDbType.Char,50)			};
			parameters[0].Value = WareCheckDetailID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// Returns the first matching row as a model, or null when none exists, so callers must
		/// test for null.
		/// </summary>
		public MELSALIN.Model.WareCheckDetail GetModel(string WareCheckDetailID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from WareCheckDetail ");
			strSql.Append(" where WareCheckDetailID=@WareCheckDetailID ");
			SqlParameter[] parameters = {
					new SqlParameter("@WareCheckDetailID", SqlDbType.Char,50)			};
			parameters[0].Value = WareCheckDetailID;
            MELSALIN.Model.WareCheckDetail model = new MELSALIN.Model.WareCheckDetail();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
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
			// strWhere must not be null, since Trim is called on it. Blank text returns all
			// details. Otherwise the text follows where verbatim; for example, WareCheckID = 7
			// limits the result to one check's lines.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("select * ");
			strSql.Append(" FROM WareCheckDetail ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.WareCheckDetail> GetList(string strWhere)
		{			
			// Runs GetDataSet and maps each row to a model; an empty result gives an empty list.
			return GetList(GetDataSet(strWhere));
		}

		#endregion  BasicMethod
		#region  ExtensionMethod

		/// <summary>
		/// Only Tables[0] is read, and list order follows the order of the rows in the result.
		/// </summary>
		private IList<MELSALIN.Model.WareCheckDetail> GetList(DataSet ds)
		{
            List<MELSALIN.Model.WareCheckDetail> theList = new List<MELSALIN.Model.WareCheckDetail>();
			foreach(DataRow row in ds.Tables[0].Rows)
			{
				theList.Add(GetModel(row));
			}
			return theList;
		}

        /// <summary>
        /// Reads eight columns by name from a select * row, so a missing column throws. StockAmount
        /// and CheckAmount come back through GetDecimal, matching the decimal parameters used on
        /// write.
        /// </summary>
        private MELSALIN.Model.WareCheckDetail GetModel(DataRow row)
		{
            MELSALIN.Model.WareCheckDetail model = new MELSALIN.Model.WareCheckDetail();
			model.WareCheckDetailID = Common.ConvertObject.GetString(row["WareCheckDetailID"]);
			model.WareCheckID = Common.ConvertObject.GetString(row["WareCheckID"]);
			model.WareID = Common.ConvertObject.GetString(row["WareID"]);
			model.WareName = Common.ConvertObject.GetString(row["WareName"]);
			model.Spec = Common.ConvertObject.GetString(row["Spec"]);
			model.Unit = Common.ConvertObject.GetString(row["Unit"]);
			model.StockAmount = Common.ConvertObject.GetDecimal(row["StockAmount"]);
			model.CheckAmount = Common.ConvertObject.GetDecimal(row["CheckAmount"]);
			return model;
		}

		#endregion  ExtensionMethod
	}
}
