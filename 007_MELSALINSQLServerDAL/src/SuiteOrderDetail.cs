/*
 * Reads and writes SuiteOrderDetail rows, each carrying an OrderID, and maps them to
 * MELSALIN.Model.SuiteOrderDetail through DbHelperSQL. Exists, Add, Update and GetModel key on the
 * 17-character ID, while Delete keys on OrderID, so one Delete call removes every row that shares
 * that OrderID. GetList runs GetDataSet and converts each row with the private row-level GetModel.
 * No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderDetail
	/// </summary>
	public class SuiteOrderDetail:ISuiteOrderDetail
	{
		/// <summary>
		/// Has no fields; every method builds its own SQL text and parameters per call.
		/// </summary>
		public SuiteOrderDetail()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// The ID is bound as Char(17), the same type and length used for ID in Add, Update and
			// Delete-free lookups here.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderDetail");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderDetail(");
			// The column order must match the placeholder order below position by position; ID and
			// WareID are both fixed-length Char(17) values.
			strSql.Append("ID,OrderID,WareName,WareSpec,WareAmount,SuiteWareClass,WareID,WarePrice,CostPrice,Remark,AblumInf)");
			strSql.Append(" values (");
			strSql.Append("@ID,@OrderID,@WareName,@WareSpec,@WareAmount,@SuiteWareClass,@WareID,@WarePrice,@CostPrice,@Remark,@AblumInf)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Float,8),
					new SqlParameter("@SuiteWareClass", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,20)};
			// Indexes 0 to 10 follow the parameter array above; adding a column means adding both
			// a parameter and its index assignment.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSpec;
			parameters[4].Value = model.WareAmount;
			parameters[5].Value = model.SuiteWareClass;
			parameters[6].Value = model.WareID;
			parameters[7].Value = model.WarePrice;
			parameters[8].Value = model.CostPrice;
			parameters[9].Value = model.Remark;
			parameters[10].Value = model.AblumInf;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderDetail model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderDetail set ");
			// Every column except ID is overwritten, including OrderID, so Update can move a
			// detail row to another order. ID is used only to find the row.
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("WareSpec=@WareSpec,");
			strSql.Append("WareAmount=@WareAmount,");
			strSql.Append("SuiteWareClass=@SuiteWareClass,");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WarePrice=@WarePrice,");
			strSql.Append("CostPrice=@CostPrice,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("AblumInf=@AblumInf");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.VarChar,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Float,8),
					new SqlParameter("@SuiteWareClass", SqlDbType.VarChar,50),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,20)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSpec;
			parameters[4].Value = model.WareAmount;
			parameters[5].Value = model.SuiteWareClass;
			parameters[6].Value = model.WareID;
			parameters[7].Value = model.WarePrice;
			parameters[8].Value = model.CostPrice;
			parameters[9].Value = model.Remark;
			parameters[10].Value = model.AblumInf;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string OrderID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// The filter is OrderID, not ID, so one call removes all detail rows of that order,
			// whether there are none, one or many.
			strSql.Append("delete SuiteOrderDetail ");
			strSql.Append(" where OrderID=@OrderID ");
			SqlParameter[] parameters = {
					new SqlParameter("@OrderID", SqlDbType.VarChar,50)			};
			parameters[0].Value = OrderID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderDetail GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderDetail");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderDetail model=new MELSALIN.Model.SuiteOrderDetail();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first returned row is mapped; when no row matches, null is returned.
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
			strSql.Append(" FROM SuiteOrderDetail ");
			// An empty or whitespace-only strWhere selects the whole table, and a null strWhere
			// throws on Trim. Any other text is appended after where exactly as given.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>

		public IList<MELSALIN.Model.SuiteOrderDetail> GetList(string strWhere)
		{
			// Runs GetDataSet and then maps every row with the private DataSet overload.
			return GetList(GetDataSet(strWhere));
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		private IList<MELSALIN.Model.SuiteOrderDetail> GetList(DataSet ds)
		{
			// Yields an empty list when the query returns no rows.
			IList<MELSALIN.Model.SuiteOrderDetail> listModel = new List<MELSALIN.Model.SuiteOrderDetail>();
            foreach(DataRow dr in ds.Tables[0].Rows)
			{
				listModel.Add(GetModel(dr));
			}
				return listModel;
		}
		MELSALIN.Model.SuiteOrderDetail GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrderDetail model = new MELSALIN.Model.SuiteOrderDetail();
			model.ID=ConvertObject.GetString(row["ID"]);
			model.OrderID=ConvertObject.GetString(row["OrderID"]);
			model.WareName=ConvertObject.GetString(row["WareName"]);
			model.WareSpec=ConvertObject.GetString(row["WareSpec"]);
			// WareAmount is stored as Float but read back with GetDecimal, the same way the two
			// Money columns are read.
			model.WareAmount=ConvertObject.GetDecimal(row["WareAmount"]);
			model.SuiteWareClass=ConvertObject.GetString(row["SuiteWareClass"]);
			model.WareID=ConvertObject.GetString(row["WareID"]);
			model.WarePrice=ConvertObject.GetDecimal(row["WarePrice"]);
			model.CostPrice=ConvertObject.GetDecimal(row["CostPrice"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			model.AblumInf=ConvertObject.GetString(row["AblumInf"]);
			
			return model;
		}
		#endregion  BasicMethod
	}
}
