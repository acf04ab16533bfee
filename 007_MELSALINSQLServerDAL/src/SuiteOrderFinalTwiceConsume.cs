/*
 * Reads and writes rows of the SuiteOrderFinalTwiceConsume table through parameterized SQL passed
 * to DbHelperSQL. Each row carries ware details (name, spec, amount, prices, remark, AblumInf)
 * under an ID and a ServiceID. Add and Update bind the same ten parameters in the same order, and
 * Update locates its row by ID, while Delete removes every row that shares a ServiceID. Every
 * read, whether by ID through GetModel or by a filter through GetList, lands in a DataSet and is
 * turned into models by the private GetModel(DataRow). The class keeps no state between calls.
 */
namespace MELSALIN.SQLServerDAL
{
	using System;
	using System.Data;
	using System.Text;
	using System.Data.SqlClient;
	using MELSALIN.IDAL;
	using MELSALIN.Model;
	using MELSALIN.DBUtility;
	
	#region SuiteOrderFinalTwiceConsume
	
	/// <summary>
	/// 数据访问类:SuiteOrderFinalTwiceConsume
	/// </summary>
	public class SuiteOrderFinalTwiceConsume:ISuiteOrderFinalTwiceConsume
	{
		/// <summary>
		/// There are no fields, so each method builds its own command text and parameter array on
		/// every call.
		/// </summary>
		public SuiteOrderFinalTwiceConsume()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts the rows whose ID matches and hands the count query with its one parameter to
			// DbHelperSQL.Exists, which produces the returned bool.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderFinalTwiceConsume");
			strSql.Append(" where ID=@ID ");
			// Here the ID parameter is declared as Char of length 50, while Add and Update declare
			// it as Char of length 17.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderFinalTwiceConsume model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderFinalTwiceConsume(");
			strSql.Append("ID,ServiceID,WareName,WareSpec,WareAmount,WareID,WarePrice,CostPrice,Remark,AblumInf)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@WareName,@WareSpec,@WareAmount,@WareID,@WarePrice,@CostPrice,@Remark,@AblumInf)");
			// Each array index must match the assignments below, from parameters[0] for @ID to
			// parameters[9] for @AblumInf. SqlClient binds by name, so the order in the SQL text
			// does not matter, but a shifted index would bind a value under the wrong name.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.Char,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,8000)};
			// Model values are assigned as they are, and a null property is not turned into
			// DBNull.Value here.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSpec;
			parameters[4].Value = model.WareAmount;
			parameters[5].Value = model.WareID;
			parameters[6].Value = model.WarePrice;
			parameters[7].Value = model.CostPrice;
			parameters[8].Value = model.Remark;
			parameters[9].Value = model.AblumInf;

			// The result of ExecuteSql is discarded, so the caller gets no row count back.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderFinalTwiceConsume model)
		{
			// ID appears only in the WHERE clause, so Update can never change a row's ID. An ID
			// that matches nothing makes the UPDATE affect zero rows without an SQL error.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderFinalTwiceConsume set ");
			strSql.Append("ServiceID=@ServiceID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("WareSpec=@WareSpec,");
			strSql.Append("WareAmount=@WareAmount,");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WarePrice=@WarePrice,");
			strSql.Append("CostPrice=@CostPrice,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("AblumInf=@AblumInf");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.Char,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,8000)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ServiceID;
			parameters[2].Value = model.WareName;
			parameters[3].Value = model.WareSpec;
			parameters[4].Value = model.WareAmount;
			parameters[5].Value = model.WareID;
			parameters[6].Value = model.WarePrice;
			parameters[7].Value = model.CostPrice;
			parameters[8].Value = model.Remark;
			parameters[9].Value = model.AblumInf;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			// The filter is ServiceID, not ID, so one call removes every row with that ServiceID,
			// although Exists and GetModel look rows up by ID.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete SuiteOrderFinalTwiceConsume ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderFinalTwiceConsume GetModel(string ID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderFinalTwiceConsume");
			strSql.Append(" where ID=@ID ");
			// No size is given, so SqlClient infers the Char length from the assigned value.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// If several rows share the ID, only the first is mapped. No match returns null, so
			// callers must check before using the result.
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
			strSql.Append(" FROM SuiteOrderFinalTwiceConsume ");
			// strWhere must not be null, because Trim would throw. It is appended verbatim after
			// WHERE, and a blank value returns all rows. For example, "ServiceID='A1'" yields
			// select *  FROM SuiteOrderFinalTwiceConsume  where ServiceID='A1'.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		 public System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderFinalTwiceConsume> GetList(string strWhere)
		 {
			 // Runs the same query as GetDataSet and maps each row, so an empty result gives an
			 // empty list rather than null.
			 return GetList(GetDataSet(strWhere));
		 }

		 /// <summary>
		 /// 得到对象集
		 /// </summary>
		 /// <param name="ds"></param>
		 /// <returns></returns>
		 private System.Collections.Generic.IList<MELSALIN.Model.SuiteOrderFinalTwiceConsume> GetList(DataSet ds)
		 {
			 System.Collections.Generic.List<MELSALIN.Model.SuiteOrderFinalTwiceConsume> List = new System.Collections.Generic.List<MELSALIN.Model.SuiteOrderFinalTwiceConsume>();
			 foreach (DataRow row in ds.Tables[0].Rows)
			 {
				 List.Add(GetModel(row));
			 }
			 return List;
		 }
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.SuiteOrderFinalTwiceConsume GetModel(DataRow row)
		{
			// Each column name must exist in the result, because the DataRow indexer throws on an
			// unknown column. How each cell, DBNull included, is converted is left to
			// Common.ConvertObject.
			MELSALIN.Model.SuiteOrderFinalTwiceConsume model=new MELSALIN.Model.SuiteOrderFinalTwiceConsume();
			model.ID=Common.ConvertObject.GetString(row["ID"]);
			model.ServiceID=Common.ConvertObject.GetString(row["ServiceID"]);
			model.WareName=Common.ConvertObject.GetString(row["WareName"]);
			model.WareSpec=Common.ConvertObject.GetString(row["WareSpec"]);
			model.WareAmount=Common.ConvertObject.GetInt(row["WareAmount"]);
			model.WareID=Common.ConvertObject.GetString(row["WareID"]);
			model.WarePrice=Common.ConvertObject.GetDecimal(row["WarePrice"]);
			model.CostPrice=Common.ConvertObject.GetDecimal(row["CostPrice"]);
			model.Remark=Common.ConvertObject.GetString(row["Remark"]);
			model.AblumInf=Common.ConvertObject.GetString(row["AblumInf"]);
			return model;
		}


		#endregion  BasicMethod
	}
	#endregion

}
