/*
 * Reads and writes rows of the SuiteOrderShootTwiceConsume table on SQL Server through
 * DbHelperSQL, and maps each row to and from the model class of the same name. The keyed calls
 * build their SQL in a StringBuilder and bind values as SqlParameter objects. GetDataSet instead
 * appends the caller's filter text to the query. Lists are built in a chain: GetList(string) runs
 * GetDataSet, the private GetList walks the first table, and the private GetModel(DataRow) turns
 * each row into a model. The class holds no state between calls.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderShootTwiceConsume
	/// </summary>
	public class SuiteOrderShootTwiceConsume:ISuiteOrderShootTwiceConsume
	{
		/// <summary>
		/// Holds no fields, so one instance can be shared and its methods called in any order.
		/// </summary>
		public SuiteOrderShootTwiceConsume()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Counts the rows whose ID equals the argument and passes the query and bound ID to
			// DbHelperSQL.Exists, whose boolean is returned unchanged.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderShootTwiceConsume");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderShootTwiceConsume model)
		{
			// Builds one INSERT over all ten columns. The column list, the placeholders, the
			// parameter array and the Value lines must all name the same columns in the same
			// order. Adding a column means extending all four and GetModel(DataRow).
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderShootTwiceConsume(");
			strSql.Append("ID,ServiceID,WareName,WareSpec,WareAmount,WareID,WarePrice,CostPrice,Remark,AblumInf)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ServiceID,@WareName,@WareSpec,@WareAmount,@WareID,@WarePrice,@CostPrice,@Remark,@AblumInf)");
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
			// Values are assigned by array index, so index n here must match the nth SqlParameter
			// declared above; for example, index 4 is @WareAmount and receives the int WareAmount.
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

			// Any value returned by the call is discarded, so the caller gets no affected-row
			// count from Add.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderShootTwiceConsume model)
		{
			// Rewrites every non-key column of the row selected by ID. Model fields left at their
			// defaults overwrite the stored values rather than being skipped.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderShootTwiceConsume set ");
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
			// @ID is declared last because it belongs to the WHERE clause. SqlClient binds by
			// name, but the index-based assignments below rely on this exact order.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@WareName", SqlDbType.Char,50),
					new SqlParameter("@WareSpec", SqlDbType.VarChar,50),
					new SqlParameter("@WareAmount", SqlDbType.Int,4),
					new SqlParameter("@WareID", SqlDbType.Char,17),
					new SqlParameter("@WarePrice", SqlDbType.Money,8),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@AblumInf", SqlDbType.VarChar,8000),
					new SqlParameter("@ID", SqlDbType.Char,17)};
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.WareName;
			parameters[2].Value = model.WareSpec;
			parameters[3].Value = model.WareAmount;
			parameters[4].Value = model.WareID;
			parameters[5].Value = model.WarePrice;
			parameters[6].Value = model.CostPrice;
			parameters[7].Value = model.Remark;
			parameters[8].Value = model.AblumInf;
			// Index 9 supplies the key; if no row has this ID, the UPDATE matches zero rows and
			// changes nothing.
			parameters[9].Value = model.ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
        {
			
			// Deletes by ServiceID rather than by ID, so every row sharing that ServiceID is
			// removed in one statement; with no match, nothing is deleted.
			StringBuilder strSql=new StringBuilder();
            strSql.Append("delete SuiteOrderShootTwiceConsume ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderShootTwiceConsume GetModel(string ID)
		{
			
			// Looks up by ID and maps only the first row of the first result table. An ID with no
			// row yields null, so callers must check for null before use.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderShootTwiceConsume");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.SuiteOrderShootTwiceConsume model=new MELSALIN.Model.SuiteOrderShootTwiceConsume();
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
			// Selects every column. strWhere is appended after WHERE exactly as given, so it must
			// be a complete SQL condition such as ServiceID='A1'. An empty or blank string returns
			// all rows, and a null strWhere throws on Trim.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderShootTwiceConsume ");
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			// This Query overload receives no parameters, so any values in the filter must already
			// be written into strWhere.
			return DbHelperSQL.Query(strSql.ToString());
		}


        /// <summary>
        /// 获得数据实体类列表
        /// </summary>
        public IList<Model.SuiteOrderShootTwiceConsume> GetList(string strWhere)
        {
            // Chains the query and the row mapping. A filter matching nothing gives an empty list,
            // never null, because the private GetList always creates a new list.
            return GetList(GetDataSet(strWhere));
        }
        /// <summary>
        /// 对象实体绑定数据
        /// </summary>
        private IList<Model.SuiteOrderShootTwiceConsume> GetList(DataSet ds)
        {
            // Walks only the first table of the DataSet and keeps the row order the query
            // returned.
            IList<Model.SuiteOrderShootTwiceConsume> ls = new List<Model.SuiteOrderShootTwiceConsume>();
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                ls.Add(GetModel(dr));
            }
            return ls;
        }
		/// <summary>
		/// 对象实体绑定数据
		/// </summary>
		private MELSALIN.Model.SuiteOrderShootTwiceConsume GetModel(DataRow row)
		{
			// Copies each column by name through ConvertObject. The names must match the table's
			// columns, because the DataRow indexer throws ArgumentException for an unknown name.
			// WareAmount is read as int and both prices as decimal, matching the Int and Money
			// parameters used when writing.
			MELSALIN.Model.SuiteOrderShootTwiceConsume model=new MELSALIN.Model.SuiteOrderShootTwiceConsume();
			model.ID=ConvertObject.GetString(row["ID"]);
			model.ServiceID=ConvertObject.GetString(row["ServiceID"]);
			model.WareName=ConvertObject.GetString(row["WareName"]);
			model.WareSpec=ConvertObject.GetString(row["WareSpec"]);
			model.WareAmount=ConvertObject.GetInt(row["WareAmount"]);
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
