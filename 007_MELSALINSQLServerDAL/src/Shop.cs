/*
 * Maps rows of the Shop table to and from MELSALIN.Model.Shop objects through DbHelperSQL, keyed
 * by the ShopID string. Exists, Add, Update, Delete and the single-row GetModel each build a fixed
 * SQL text with named SqlParameters and pass it to DbHelperSQL. GetList runs GetDataSet and turns
 * each returned row into a model with the private row-level GetModel. The class keeps no state
 * between calls, so the methods can be called in any order, and each call issues its own
 * statement.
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
	/// 数据访问类:Shop
	/// </summary>
	public class Shop:IShop
	{
		/// <summary>
		/// Has no fields; every method builds its command text and parameters afresh on each call.
		/// </summary>
		public Shop()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ShopID)
		{
			// Counts the rows matching ShopID and lets DbHelperSQL.Exists turn that query into the
			// bool returned; ShopID is bound as VarChar(50) rather than spliced into the text.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Shop");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ShopID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Shop model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Shop(");
			// The column list and the placeholder list below must stay in the same order, because
			// each column takes the value at the same position in the values list.
			strSql.Append("ShopID,WhetherHead,WhetherDirect,WhetherFreeze,ShopName,MasterMan,LinkMan,Phone,Address,Remark,Inf2,Inf3)");
			strSql.Append(" values (");
			strSql.Append("@ShopID,@WhetherHead,@WhetherDirect,@WhetherFreeze,@ShopName,@MasterMan,@LinkMan,@Phone,@Address,@Remark,@Inf2,@Inf3)");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherHead", SqlDbType.Bit,1),
					new SqlParameter("@WhetherDirect", SqlDbType.Bit,1),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@ShopName", SqlDbType.VarChar,50),
					new SqlParameter("@MasterMan", SqlDbType.VarChar,50),
					new SqlParameter("@LinkMan", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@Address", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
			// Indexes 0 to 11 follow the parameter array above. A new column needs its parameter
			// and its index assignment added together, or a value is bound to the wrong
			// placeholder.
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.WhetherHead;
			parameters[2].Value = model.WhetherDirect;
			parameters[3].Value = model.WhetherFreeze;
			parameters[4].Value = model.ShopName;
			parameters[5].Value = model.MasterMan;
			parameters[6].Value = model.LinkMan;
			parameters[7].Value = model.Phone;
			parameters[8].Value = model.Address;
			parameters[9].Value = model.Remark;
			parameters[10].Value = model.Inf2;
			parameters[11].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Shop model)
		{
			StringBuilder strSql=new StringBuilder();
			// Every non-key column is overwritten from the model, so properties left at their
			// defaults are written as those defaults. ShopID appears only in the where clause, so
			// this method cannot change a shop's key.
			strSql.Append("update Shop set ");
			strSql.Append("WhetherHead=@WhetherHead,");
			strSql.Append("WhetherDirect=@WhetherDirect,");
			strSql.Append("WhetherFreeze=@WhetherFreeze,");
			strSql.Append("ShopName=@ShopName,");
			strSql.Append("MasterMan=@MasterMan,");
			strSql.Append("LinkMan=@LinkMan,");
			strSql.Append("Phone=@Phone,");
			strSql.Append("Address=@Address,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@WhetherHead", SqlDbType.Bit,1),
					new SqlParameter("@WhetherDirect", SqlDbType.Bit,1),
					new SqlParameter("@WhetherFreeze", SqlDbType.Bit,1),
					new SqlParameter("@ShopName", SqlDbType.VarChar,50),
					new SqlParameter("@MasterMan", SqlDbType.VarChar,50),
					new SqlParameter("@LinkMan", SqlDbType.VarChar,50),
					new SqlParameter("@Phone", SqlDbType.VarChar,50),
					new SqlParameter("@Address", SqlDbType.VarChar,100),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
			// ShopID is at index 0 although it comes last in the SQL text; parameters are matched
			// by name, so their position in the array does not have to follow the text.
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.WhetherHead;
			parameters[2].Value = model.WhetherDirect;
			parameters[3].Value = model.WhetherFreeze;
			parameters[4].Value = model.ShopName;
			parameters[5].Value = model.MasterMan;
			parameters[6].Value = model.LinkMan;
			parameters[7].Value = model.Phone;
			parameters[8].Value = model.Address;
			parameters[9].Value = model.Remark;
			parameters[10].Value = model.Inf2;
			parameters[11].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ShopID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Removes the row whose ShopID matches. The method returns void and does not report
			// how many rows were removed.
			strSql.Append("delete Shop ");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ShopID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Shop GetModel(string ShopID)
		{
			
			StringBuilder strSql=new StringBuilder();
            strSql.Append("select * from Shop ");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ShopID;

			MELSALIN.Model.Shop model=new MELSALIN.Model.Shop();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first row of the first table is mapped. When nothing matches, the method
			// returns null rather than an empty model, so callers must check for null.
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
			strSql.Append(" FROM Shop ");
			// strWhere is trimmed only for this test and is appended untrimmed. An empty or
			// whitespace-only string selects every row, and a null strWhere throws on Trim.
			if(strWhere.Trim()!="")
			{
				// The filter is appended verbatim after where with no parameters; for example,
				// "WhetherFreeze=0" yields select * FROM Shop where WhetherFreeze=0.
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>

		public IList<MELSALIN.Model.Shop> GetList(string strWhere)
		{
			// Chains GetDataSet to the private DataSet overload, so the filtering rules here are
			// those of GetDataSet.
			return GetList(GetDataSet(strWhere));
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		private IList<MELSALIN.Model.Shop> GetList(DataSet ds)
		{
            // The result is an empty list, not null, when the query returns no rows.
            IList<MELSALIN.Model.Shop> listModel = new List<MELSALIN.Model.Shop>();
            foreach (DataRow dr in ds.Tables[0].Rows)
			{
				listModel.Add(GetModel(dr));
			}
				return listModel;
		}
		/// <summary>
		/// Used by both GetModel(string) and GetList. It reads each column by name through
		/// ConvertObject, so the row must contain all twelve columns or the DataRow indexer throws.
		/// </summary>
		MELSALIN.Model.Shop GetModel(DataRow row)
		{
			MELSALIN.Model.Shop model = new MELSALIN.Model.Shop();
			model.ShopID=ConvertObject.GetString(row["ShopID"]);
			model.WhetherHead=ConvertObject.GetBool(row["WhetherHead"]);
			model.WhetherDirect=ConvertObject.GetBool(row["WhetherDirect"]);
			model.WhetherFreeze=ConvertObject.GetBool(row["WhetherFreeze"]);
			model.ShopName=ConvertObject.GetString(row["ShopName"]);
			model.MasterMan=ConvertObject.GetString(row["MasterMan"]);
			model.LinkMan=ConvertObject.GetString(row["LinkMan"]);
			model.Phone=ConvertObject.GetString(row["Phone"]);
			model.Address=ConvertObject.GetString(row["Address"]);
			model.Remark=ConvertObject.GetString(row["Remark"]);
			model.Inf2=ConvertObject.GetString(row["Inf2"]);
			model.Inf3=ConvertObject.GetString(row["Inf3"]);
			
			return model;
		}
		#endregion  BasicMethod
	}
}
