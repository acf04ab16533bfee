/*
 * Reads and writes shoot records in the SuiteOrderShoot table, keyed by ServiceID. It also lists
 * rows from the ViewSuiteShoot view as MELSALIN.Model.ViewSuiteShoot objects. Table access follows
 * one pattern: SQL text is assembled in a StringBuilder, values are bound as SqlParameter objects,
 * and DbHelperSQL runs the statement, while the filtered lists take a where clause as SQL text.
 * Reads go from a DataSet to its first table and then to one model per row. GetModel(DataRow)
 * serves both GetModel(string) and GetList, and GetViewModel serves GetViewList. No fields are
 * kept, so each call stands alone.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using System.Collections.Generic;
using MELSALIN.Common;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderShoot
	/// </summary>
	public class SuiteOrderShoot:ISuiteOrderShoot
	{
		public SuiteOrderShoot()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ServiceID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from SuiteOrderShoot");
			// DbHelperSQL.Exists interprets the count, and its answer is returned as is.
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.SuiteOrderShoot model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into SuiteOrderShoot(");
			strSql.Append("ServiceID,OrderID,SerialNumber,PhotoAmount,DressAmount,FlowMan,ShootMan,ToiletMan,ShootDate,ShootShouldMoney,ThisFreeMoney,ThisCostMoney,Inf3,Inf4,Remark,Inf1,Inf2)");
			strSql.Append(" values (");
			strSql.Append("@ServiceID,@OrderID,@SerialNumber,@PhotoAmount,@DressAmount,@FlowMan,@ShootMan,@ToiletMan,@ShootDate,@ShootShouldMoney,@ThisFreeMoney,@ThisCostMoney,@Inf3,@Inf4,@Remark,@Inf1,@Inf2)");
			// There are seventeen parameters, each index matched to an assignment below. The Inf
			// columns appear as Inf3, Inf4, Remark, Inf1, Inf2, so index 12 is @Inf3 and index 15
			// is @Inf1. Keep the array, the column list and the assignments in step when adding a
			// column.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@PhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@DressAmount", SqlDbType.Int,4),
					new SqlParameter("@FlowMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootMan", SqlDbType.VarChar,50),
					new SqlParameter("@ToiletMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootDate", SqlDbType.DateTime),
					new SqlParameter("@ShootShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@Inf4", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.PhotoAmount;
			parameters[4].Value = model.DressAmount;
			parameters[5].Value = model.FlowMan;
			parameters[6].Value = model.ShootMan;
			parameters[7].Value = model.ToiletMan;
			parameters[8].Value = model.ShootDate;
			// Indexes 9 to 11 are the three money amounts. Their size of 8 matches SQL Server's
			// 8-byte money type.
			parameters[9].Value = model.ShootShouldMoney;
			parameters[10].Value = model.ThisFreeMoney;
			parameters[11].Value = model.ThisCostMoney;
			parameters[12].Value = model.Inf3;
			parameters[13].Value = model.Inf4;
			parameters[14].Value = model.Remark;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;

			// ServiceID is written too, so the caller must assign the key before inserting.
			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.SuiteOrderShoot model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update SuiteOrderShoot set ");
			// Every column from OrderID through Inf2 is overwritten from the model. ServiceID only
			// selects the row and cannot be changed through this method.
			strSql.Append("OrderID=@OrderID,");
			strSql.Append("SerialNumber=@SerialNumber,");
			strSql.Append("PhotoAmount=@PhotoAmount,");
			strSql.Append("DressAmount=@DressAmount,");
			strSql.Append("FlowMan=@FlowMan,");
			strSql.Append("ShootMan=@ShootMan,");
			strSql.Append("ToiletMan=@ToiletMan,");
			strSql.Append("ShootDate=@ShootDate,");
			strSql.Append("ShootShouldMoney=@ShootShouldMoney,");
			strSql.Append("ThisFreeMoney=@ThisFreeMoney,");
			strSql.Append("ThisCostMoney=@ThisCostMoney,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("Inf4=@Inf4,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2");
			strSql.Append(" where ServiceID=@ServiceID ");
			// Binding is by name, which is why @ServiceID can be first in the array while
			// appearing last in the SQL text.
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@OrderID", SqlDbType.VarChar,50),
					new SqlParameter("@SerialNumber", SqlDbType.Int,4),
					new SqlParameter("@PhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@DressAmount", SqlDbType.Int,4),
					new SqlParameter("@FlowMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootMan", SqlDbType.VarChar,50),
					new SqlParameter("@ToiletMan", SqlDbType.VarChar,50),
					new SqlParameter("@ShootDate", SqlDbType.DateTime),
					new SqlParameter("@ShootShouldMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisFreeMoney", SqlDbType.Money,8),
					new SqlParameter("@ThisCostMoney", SqlDbType.Money,8),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50),
					new SqlParameter("@Inf4", SqlDbType.VarChar,50),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ServiceID;
			parameters[1].Value = model.OrderID;
			parameters[2].Value = model.SerialNumber;
			parameters[3].Value = model.PhotoAmount;
			parameters[4].Value = model.DressAmount;
			parameters[5].Value = model.FlowMan;
			parameters[6].Value = model.ShootMan;
			parameters[7].Value = model.ToiletMan;
			parameters[8].Value = model.ShootDate;
			parameters[9].Value = model.ShootShouldMoney;
			parameters[10].Value = model.ThisFreeMoney;
			parameters[11].Value = model.ThisCostMoney;
			parameters[12].Value = model.Inf3;
			parameters[13].Value = model.Inf4;
			parameters[14].Value = model.Remark;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			// Only the row with the matching ServiceID is removed; an unknown id deletes nothing.
			strSql.Append("delete SuiteOrderShoot ");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.SuiteOrderShoot GetModel(string ServiceID)
		{
			
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From SuiteOrderShoot");
			strSql.Append(" where ServiceID=@ServiceID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ServiceID;

			MELSALIN.Model.SuiteOrderShoot model=new MELSALIN.Model.SuiteOrderShoot();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Only the first matching row is converted. When nothing matches, null is returned, so
			// callers must test for it.
			if(ds.Tables[0].Rows.Count>0)
			{
				// This uses the same row converter as GetList, so both paths fill models the same
				// way.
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
			strSql.Append(" FROM SuiteOrderShoot ");
			// strWhere must not be null, because Trim would throw. Blank text returns the whole
			// table; otherwise it is appended verbatim, so it must be a valid SQL condition on
			// SuiteOrderShoot columns, for example "OrderID='A1'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
		/// <summary>
		/// 获得实体列表
		/// </summary>
		public IList<MELSALIN.Model.SuiteOrderShoot> GetList(string strWhere)
		{
			// This chains the query and the conversion. No matching rows gives an empty list,
			// never null.
			return GetList(this.GetDataSet(strWhere));
		}
		/// <summary>
		/// 转换为实体列表
		/// </summary>
		IList<MELSALIN.Model.SuiteOrderShoot> GetList(DataSet ds)
		{
			IList<MELSALIN.Model.SuiteOrderShoot> models = new List<MELSALIN.Model.SuiteOrderShoot>();
			// Only the first table is read, and models keep the row order the query returned.
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				models.Add(this.GetModel(row));
			}
			return models;
		}
		/// <summary>
		/// 转换为实体
		/// </summary>
		MELSALIN.Model.SuiteOrderShoot GetModel(DataRow row)
		{
			MELSALIN.Model.SuiteOrderShoot model=new MELSALIN.Model.SuiteOrderShoot();
			
			// Each column is read by name and must exist in the select * result, or the DataRow
			// indexer throws.
			model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
			model.OrderID = ConvertObject.GetString(row["OrderID"]);
			// The typed helpers are chosen per column: GetInt for SerialNumber and the two
			// amounts, GetDateTime for ShootDate, and GetDecimal for the three money columns.
			model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
			model.PhotoAmount = ConvertObject.GetInt(row["PhotoAmount"]);
			model.DressAmount = ConvertObject.GetInt(row["DressAmount"]);
			model.FlowMan = ConvertObject.GetString(row["FlowMan"]);
			model.ShootMan = ConvertObject.GetString(row["ShootMan"]);
			model.ToiletMan = ConvertObject.GetString(row["ToiletMan"]);
			model.ShootDate = ConvertObject.GetDateTime(row["ShootDate"]);
			model.ShootShouldMoney = ConvertObject.GetDecimal(row["ShootShouldMoney"]);
			model.ThisFreeMoney = ConvertObject.GetDecimal(row["ThisFreeMoney"]);
			model.ThisCostMoney = ConvertObject.GetDecimal(row["ThisCostMoney"]);
			model.Inf3 = ConvertObject.GetString(row["Inf3"]);
			model.Inf4 = ConvertObject.GetString(row["Inf4"]);
			model.Remark = ConvertObject.GetString(row["Remark"]);
			model.Inf1 = ConvertObject.GetString(row["Inf1"]);
			model.Inf2 = ConvertObject.GetString(row["Inf2"]);

			return model;
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetViewDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            // This follows the same where-clause rule as GetDataSet, but reads ViewSuiteShoot
            // instead of the table, so strWhere may name any column the view returns.
            strSql.Append(" FROM ViewSuiteShoot ");
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }
        /// <summary>
        /// 获得实体列表
        /// </summary>
        public IList<MELSALIN.Model.ViewSuiteShoot> GetViewList(string strWhere)
        {
            // The view rows map to a different model type with columns that GetModel(DataRow) does
            // not read, such as CustomerName1, SuiteMoney and SumFactMoney, so they need their own
            // conversion path.
            return GetViewList(this.GetViewDataSet(strWhere));
        }
        /// <summary>
        /// 转换为实体列表
        /// </summary>
        IList<MELSALIN.Model.ViewSuiteShoot> GetViewList(DataSet ds)
        {
            // This mirrors GetList(DataSet), with GetViewModel converting each row. An empty first
            // table yields an empty list.
            IList<MELSALIN.Model.ViewSuiteShoot> models = new List<MELSALIN.Model.ViewSuiteShoot>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                models.Add(this.GetViewModel(row));
            }
            return models;
        }
        /// <summary>
        /// 转换为实体
        /// </summary>
        MELSALIN.Model.ViewSuiteShoot GetViewModel(DataRow row)
        {
            // Only the view columns named below are copied. The view must return every one of
            // them, or the DataRow indexer throws.
            MELSALIN.Model.ViewSuiteShoot model = new MELSALIN.Model.ViewSuiteShoot();

            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.OrderID = ConvertObject.GetString(row["OrderID"]);
            model.SerialNumber = ConvertObject.GetInt(row["SerialNumber"]);
            model.OrderMan = ConvertObject.GetString(row["OrderMan"]);

            model.ShootMan = ConvertObject.GetString(row["ShootMan"]);
            model.ToiletMan = ConvertObject.GetString(row["ToiletMan"]);
            model.FlowMan = ConvertObject.GetString(row["FlowMan"]);
            model.ShootDate = ConvertObject.GetDateTime(row["ShootDate"]);

            model.CustomerID = ConvertObject.GetString(row["CustomerID"]);
            // Flag columns go through GetBool. This one and WhetherGrowth, WhetherOver and
            // WhetherBack below are all read this way.
            model.WhetherInsider = ConvertObject.GetBool(row["WhetherInsider"]);
            model.CustomerName1 = ConvertObject.GetString(row["CustomerName1"]);
            model.CustomerName2 = ConvertObject.GetString(row["CustomerName2"]);
            model.SuiteName = ConvertObject.GetString(row["SuiteName"]);

            // BookingDate is read with GetDateTime, the same helper as ShootDate.
            model.BookingDate = ConvertObject.GetDateTime(row["BookingDate"]);
            // The five amount columns all use GetDecimal, including ShootShouldMoney, which also
            // exists on the table model.
            model.SuiteMoney = ConvertObject.GetDecimal(row["SuiteMoney"]);
            model.ShootShouldMoney = ConvertObject.GetDecimal(row["ShootShouldMoney"]);
            model.SecondConsumeMoney = ConvertObject.GetDecimal(row["SecondConsumeMoney"]);
            model.SumShouldMoney = ConvertObject.GetDecimal(row["SumShouldMoney"]);
            model.SumFactMoney = ConvertObject.GetDecimal(row["SumFactMoney"]);

            model.WhetherGrowth = ConvertObject.GetBool(row["WhetherGrowth"]);
            model.WhetherOver = ConvertObject.GetBool(row["WhetherOver"]);
            model.WhetherBack = ConvertObject.GetBool(row["WhetherBack"]);
            // ShopID and Remark close the mapping; a column added to the view reaches the model
            // only if a line for it is added here.
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            
            return model;
        }
		#endregion  BasicMethod
	}
}
