/*
 * Stores and retrieves ware records in SQL Server. Each record has two identities: the ID column,
 * and a WareID that is scoped to a shop through the ware's type. The ID-based methods address one
 * row of the Ware table directly. The WareID/ShopID overloads reach the shop through a subquery on
 * WareType, because Ware itself holds only WareTypeID. Every statement is parameterized and
 * executed through DbHelperSQL, and rows are mapped back to models by the private
 * GetModel(DataRow). The class keeps no state between calls.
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
	/// 数据访问类:Ware
	/// </summary>
	public class Ware : IWare
	{
		public Ware()
		{}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录 [ID]
        /// </summary>
        public bool Exists(string ID)
		{
			// Checks for a row by the ID column alone; the count query's result is turned into a
			// boolean by DbHelperSQL.Exists.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Ware");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

        /// <summary>
        /// 是否存在该记录 [WareID ShopID]
        /// </summary>
        public bool Exists(string WareID, string ShopID)
        {
            // A ware matches when its WareID equals the argument and its WareTypeID belongs to the
            // given shop. For example, if shop S1 owns types T1 and T2, a Ware row with WareID "W"
            // and type T2 counts, but the same WareID under another shop's type does not.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select count(1) from Ware");
            strSql.Append(" where WareID = @WareID ");
            // The IN subquery collects every WareTypeID of the shop. If the shop has no types, the
            // list is empty and nothing matches.
            strSql.Append(" and WareTypeID In(Select WareTypeID From WareType Where ShopID = @ShopID)");
            SqlParameter[] parameters = { 
				    new SqlParameter("@WareID", SqlDbType.VarChar,50) , 					
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50) };
            parameters[0].Value = WareID;
            parameters[1].Value = ShopID;
            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Ware model)
		{
			// Inserts all eighteen columns from the model. CostPrice, SellPrice and DiscountValue
			// go as Money, DiscountType as a one-character Char, LeastAmount as Int, and the two
			// flags as Bit. The array positions and the index assignments below must stay aligned
			// when a column is added.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Ware(");
			strSql.Append("ID,WareID,WareTypeID,WareName,ShortName,Spec,Unit,CostPrice,SellPrice,DiscountType,DiscountValue,LeastAmount,WhetherStock,WhetherHardware,Remark,Inf1,Inf2,Inf3)");
			strSql.Append(" values (");
			strSql.Append("@ID,@WareID,@WareTypeID,@WareName,@ShortName,@Spec,@Unit,@CostPrice,@SellPrice,@DiscountType,@DiscountValue,@LeastAmount,@WhetherStock,@WhetherHardware,@Remark,@Inf1,@Inf2,@Inf3)");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareTypeID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,100),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@LeastAmount", SqlDbType.Int,4),
					new SqlParameter("@WhetherStock", SqlDbType.Bit,1),
					new SqlParameter("@WhetherHardware", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.WareID;
			parameters[2].Value = model.WareTypeID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.ShortName;
			parameters[5].Value = model.Spec;
			parameters[6].Value = model.Unit;
			parameters[7].Value = model.CostPrice;
			parameters[8].Value = model.SellPrice;
			parameters[9].Value = model.DiscountType;
			parameters[10].Value = model.DiscountValue;
			parameters[11].Value = model.LeastAmount;
			parameters[12].Value = model.WhetherStock;
			parameters[13].Value = model.WhetherHardware;
			parameters[14].Value = model.Remark;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;
			parameters[17].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Ware model)
		{
			// Rewrites every column except ID for the row whose ID equals model.ID. Because
			// WareTypeID is among the written columns, an update can move the ware under a type of
			// another shop. After that, the WareID/ShopID lookups find it under the new shop.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update Ware set ");
			strSql.Append("WareID=@WareID,");
			strSql.Append("WareTypeID=@WareTypeID,");
			strSql.Append("WareName=@WareName,");
			strSql.Append("ShortName=@ShortName,");
			strSql.Append("Spec=@Spec,");
			strSql.Append("Unit=@Unit,");
			strSql.Append("CostPrice=@CostPrice,");
			strSql.Append("SellPrice=@SellPrice,");
			strSql.Append("DiscountType=@DiscountType,");
			strSql.Append("DiscountValue=@DiscountValue,");
			strSql.Append("LeastAmount=@LeastAmount,");
			strSql.Append("WhetherStock=@WhetherStock,");
			strSql.Append("WhetherHardware=@WhetherHardware,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3");
			strSql.Append(" where ID=@ID ");
			// Same parameter list and order as in Add, so the assignments below can use the same
			// indexes.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@WareID", SqlDbType.VarChar,50),
					new SqlParameter("@WareTypeID", SqlDbType.Char,17),
					new SqlParameter("@WareName", SqlDbType.VarChar,100),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@Spec", SqlDbType.VarChar,100),
					new SqlParameter("@Unit", SqlDbType.VarChar,50),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@LeastAmount", SqlDbType.Int,4),
					new SqlParameter("@WhetherStock", SqlDbType.Bit,1),
					new SqlParameter("@WhetherHardware", SqlDbType.Bit,1),
					new SqlParameter("@Remark", SqlDbType.VarChar,200),
					new SqlParameter("@Inf1", SqlDbType.VarChar,50),
					new SqlParameter("@Inf2", SqlDbType.VarChar,50),
					new SqlParameter("@Inf3", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.WareID;
			parameters[2].Value = model.WareTypeID;
			parameters[3].Value = model.WareName;
			parameters[4].Value = model.ShortName;
			parameters[5].Value = model.Spec;
			parameters[6].Value = model.Unit;
			parameters[7].Value = model.CostPrice;
			parameters[8].Value = model.SellPrice;
			parameters[9].Value = model.DiscountType;
			parameters[10].Value = model.DiscountValue;
			parameters[11].Value = model.LeastAmount;
			parameters[12].Value = model.WhetherStock;
			parameters[13].Value = model.WhetherHardware;
			parameters[14].Value = model.Remark;
			parameters[15].Value = model.Inf1;
			parameters[16].Value = model.Inf2;
			parameters[17].Value = model.Inf3;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
        
		/// <summary>
		/// 删除一条数据 [ID]
		/// </summary>
		public void Delete(string ID)
		{
			
			// Deletes by the ID column only; nothing is returned, so a missing ID goes unreported
			// to the caller.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete Ware ");
			strSql.Append(" where ID = @ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

        /// <summary>
        /// 删除一条数据 [WareID ShopID]
        /// </summary>
        public void Delete(string WareID, string ShopID)
        {

            // Deletes every Ware row whose WareID matches and whose type belongs to the shop. This
            // is more than one row if that WareID appears under several of the shop's types.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete Ware ");
            strSql.Append(" where WareID = @WareID ");
            strSql.Append(" and WareTypeID In(Select WareTypeID From WareType Where ShopID = @ShopID)");
            SqlParameter[] parameters = { 
				    new SqlParameter("@WareID", SqlDbType.VarChar,50) , 					
				    new SqlParameter("@ShopID", SqlDbType.VarChar,50) };
            parameters[0].Value = WareID;
            parameters[1].Value = ShopID;
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

		/// <summary>
		/// 得到一个对象实体 [ID]
		/// </summary>
		public MELSALIN.Model.Ware GetModel(string ID)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Ware ");
			strSql.Append(" where ID = @ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ID;

			MELSALIN.Model.Ware model=new MELSALIN.Model.Ware();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			// Returns the first row mapped to a model, or null when the ID matches nothing.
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
        /// 得到一个对象实体 [WareID ShopID]
		/// </summary>
        public MELSALIN.Model.Ware GetModel(string WareID, string ShopID)
        {
            // Uses the same shop-scoped condition as Exists(WareID, ShopID), so the two overloads
            // agree on which rows count as a match.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * from Ware ");
            strSql.Append(" where WareID = @WareID ");
            strSql.Append(" and WareTypeID In(Select WareTypeID From WareType Where ShopID = @ShopID)");
            SqlParameter[] parameters = {
					new SqlParameter("@WareID", SqlDbType.VarChar,50),	
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            parameters[0].Value = WareID;
            parameters[1].Value = ShopID;

            MELSALIN.Model.Ware model = new MELSALIN.Model.Ware();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // When several rows match, only the first returned is mapped. The query has no ORDER
            // BY, so which row comes first is left to the database.
            if (ds.Tables[0].Rows.Count > 0)
            {
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }

		/// <summary>
		/// 获得记录集
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			// Unlike the attach-card query, this one reads the Ware table itself.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM Ware ");
			// strWhere must be non-null, because Trim is called on it. A blank value returns all
			// wares. Any other text is appended as written after "where", e.g. "WareTypeID='T1'"
			// produces "select *  FROM Ware  where WareTypeID='T1'".
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}
         
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<Model.Ware> GetList(string strWhere)
        {
            // Chains the raw query into the private GetList, which turns each row into a model
            // through GetModel(DataRow).
            DataSet dsOrders = GetDataSet(strWhere);
            return GetList(dsOrders);
        }
        

		/// <summary>
		/// 批量转换数据集
		/// </summary>
		private IList<Model.Ware> GetList(DataSet ds)
		{
            List<MELSALIN.Model.Ware> list = new List<MELSALIN.Model.Ware>();
            // A query that returns no rows gives back an empty list, not null.
            foreach (DataRow dr in ds.Tables[0].Rows)
            {
                list.Add(GetModel(dr));
            }
            return list;
		}

        /// <summary>
        /// Maps the row's columns by name. Prices and the discount value go through GetDecimal,
        /// LeastAmount through GetInt, and the two flags through GetBool. A result set missing any
        /// of the eighteen columns makes the DataRow indexer throw ArgumentException, so a strWhere
        /// that changes the shape of the result is not possible here, but a table change would be
        /// felt.
        /// </summary>
        private MELSALIN.Model.Ware GetModel(DataRow row)
        {
            MELSALIN.Model.Ware model = new MELSALIN.Model.Ware();
            model.ID = Common.ConvertObject.GetString(row["ID"]);
            model.WareID = Common.ConvertObject.GetString(row["WareID"]);
            model.WareTypeID = Common.ConvertObject.GetString(row["WareTypeID"]);
            model.WareName = Common.ConvertObject.GetString(row["WareName"]);
            model.ShortName = Common.ConvertObject.GetString(row["ShortName"]);
            model.Spec = Common.ConvertObject.GetString(row["Spec"]);
            model.Unit = Common.ConvertObject.GetString(row["Unit"]);
            model.CostPrice = Common.ConvertObject.GetDecimal(row["CostPrice"]);
            model.SellPrice = Common.ConvertObject.GetDecimal(row["SellPrice"]);
            model.DiscountType = Common.ConvertObject.GetString(row["DiscountType"]);
            model.DiscountValue = Common.ConvertObject.GetDecimal(row["DiscountValue"]);
            model.LeastAmount = Common.ConvertObject.GetInt(row["LeastAmount"]);
            model.WhetherStock = Common.ConvertObject.GetBool(row["WhetherStock"]);
            model.WhetherHardware = Common.ConvertObject.GetBool(row["WhetherHardware"]);
            model.Remark = Common.ConvertObject.GetString(row["Remark"]);
            model.Inf1 = Common.ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = Common.ConvertObject.GetString(row["Inf2"]);
            model.Inf3 = Common.ConvertObject.GetString(row["Inf3"]);          
            return model;
        }
		#endregion  BasicMethod
	}
}
