/*
 * Maps the WareAblum table to MELSALIN.Model.WareAblum objects through DbHelperSQL. Rows can be
 * addressed two ways: by the single ID column, or by the pair AblumID and ShopID. Exists, Delete
 * and the public GetModel each have one overload per key. Add and Update carry all twenty-five
 * columns as named SqlParameters whose array positions must agree with the index assignments that
 * follow them. Every read path ends in the private GetModel(DataRow), which converts integer,
 * money and text cells with the matching ConvertObject helper. GetDataSet is the one query that
 * takes raw SQL text from the caller. No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:WareAblum
	/// </summary>
	public class WareAblum:IWareAblum
	{
		public WareAblum()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			// Checks for a row by its ID alone, passing a count(1) query to DbHelperSQL.Exists.
			// This overload ignores ShopID, so it finds the row whichever shop it belongs to.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from WareAblum");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string AblumID,string ShopID)
        {
            // The pair overload matches AblumID and ShopID together, so the same AblumID under
            // another shop does not count. Both values are bound as parameters, so their
            // characters are compared literally.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select count(1) from WareAblum");
            strSql.Append(" where AblumID = @AblumID ");
            strSql.Append(" and ShopID = @ShopID");            
            SqlParameter[] parameters = {
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
                    new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = AblumID;
            parameters[1].Value = ShopID;

            return DbHelperSQL.Exists(strSql.ToString(),parameters);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareAblum model)
		{
			// Inserts a full row of twenty-five columns. Because SqlClient binds by parameter
			// name, the column list and the placeholder list must name the same parameters, but
			// their order need not match the array.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into WareAblum(");
			strSql.Append("ID,ShopID,AblumID,AblumName,ShortName,AblumSize,AblumType,AblumHeart,InAblumCount,AblumPageCount,AblumTemplet,CostPrice,SellPrice,DiscountType,DiscountValue,AddPageCostPrice,AddPageSellPrice,AddPageDiscountType,AddPageDiscountValue,Remark,AblumSizeID,Inf2,Inf3,Inf4,Inf5)");
			strSql.Append(" values (");
			strSql.Append("@ID,@ShopID,@AblumID,@AblumName,@ShortName,@AblumSize,@AblumType,@AblumHeart,@InAblumCount,@AblumPageCount,@AblumTemplet,@CostPrice,@SellPrice,@DiscountType,@DiscountValue,@AddPageCostPrice,@AddPageSellPrice,@AddPageDiscountType,@AddPageDiscountValue,@Remark,@AblumSizeID,@Inf2,@Inf3,@Inf4,@Inf5)");
			// InAblumCount and AblumPageCount are sent as int, the five price and discount amounts
			// as SQL Server money, and DiscountType, AddPageDiscountType, AblumSizeID and Inf2 to
			// Inf5 as single-character char values.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumName", SqlDbType.VarChar,50),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.Int,4),
					new SqlParameter("@AblumTemplet", SqlDbType.VarChar,50),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@AddPageCostPrice", SqlDbType.Money,8),
					new SqlParameter("@AddPageSellPrice", SqlDbType.Money,8),
					new SqlParameter("@AddPageDiscountType", SqlDbType.Char,1),
					new SqlParameter("@AddPageDiscountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@AblumSizeID", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1),
					new SqlParameter("@Inf3", SqlDbType.Char,1),
					new SqlParameter("@Inf4", SqlDbType.Char,1),
					new SqlParameter("@Inf5", SqlDbType.Char,1)};
			// Each index from 0 to 24 must point at the array entry of the same name. Inserting a
			// new parameter in the middle of the array shifts every later index, so the
			// assignments have to be renumbered with it.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.AblumID;
			parameters[3].Value = model.AblumName;
			parameters[4].Value = model.ShortName;
			parameters[5].Value = model.AblumSize;
			parameters[6].Value = model.AblumType;
			parameters[7].Value = model.AblumHeart;
			parameters[8].Value = model.InAblumCount;
			parameters[9].Value = model.AblumPageCount;
			parameters[10].Value = model.AblumTemplet;
			parameters[11].Value = model.CostPrice;
			parameters[12].Value = model.SellPrice;
			parameters[13].Value = model.DiscountType;
			parameters[14].Value = model.DiscountValue;
			parameters[15].Value = model.AddPageCostPrice;
			parameters[16].Value = model.AddPageSellPrice;
			parameters[17].Value = model.AddPageDiscountType;
			parameters[18].Value = model.AddPageDiscountValue;
			parameters[19].Value = model.Remark;
			parameters[20].Value = model.AblumSizeID;
			parameters[21].Value = model.Inf2;
			parameters[22].Value = model.Inf3;
			parameters[23].Value = model.Inf4;
			parameters[24].Value = model.Inf5;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareAblum model)
		{
			// Rewrites all twenty-four non-key columns of the row whose ID matches, including
			// AblumID and ShopID. This is the only method here that can move a row to another
			// AblumID and ShopID pair. Every field of the model is written, so load the full row
			// with GetModel before changing a few fields; otherwise unset fields overwrite stored
			// data.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("update WareAblum set ");
			strSql.Append("ShopID=@ShopID,");
			strSql.Append("AblumID=@AblumID,");
			strSql.Append("AblumName=@AblumName,");
			strSql.Append("ShortName=@ShortName,");
			strSql.Append("AblumSize=@AblumSize,");
			strSql.Append("AblumType=@AblumType,");
			strSql.Append("AblumHeart=@AblumHeart,");
			strSql.Append("InAblumCount=@InAblumCount,");
			strSql.Append("AblumPageCount=@AblumPageCount,");
			strSql.Append("AblumTemplet=@AblumTemplet,");
			strSql.Append("CostPrice=@CostPrice,");
			strSql.Append("SellPrice=@SellPrice,");
			strSql.Append("DiscountType=@DiscountType,");
			strSql.Append("DiscountValue=@DiscountValue,");
			strSql.Append("AddPageCostPrice=@AddPageCostPrice,");
			strSql.Append("AddPageSellPrice=@AddPageSellPrice,");
			strSql.Append("AddPageDiscountType=@AddPageDiscountType,");
			strSql.Append("AddPageDiscountValue=@AddPageDiscountValue,");
			strSql.Append("Remark=@Remark,");
			strSql.Append("AblumSizeID=@AblumSizeID,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("Inf4=@Inf4,");
			strSql.Append("Inf5=@Inf5");
			strSql.Append(" where ID=@ID ");
			// Same twenty-five parameters, in the same order, as Add. @ID appears only in the
			// where clause, but it stays at index 0 so the assignments below match those in Add.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
					new SqlParameter("@AblumName", SqlDbType.VarChar,50),
					new SqlParameter("@ShortName", SqlDbType.VarChar,50),
					new SqlParameter("@AblumSize", SqlDbType.VarChar,50),
					new SqlParameter("@AblumType", SqlDbType.VarChar,50),
					new SqlParameter("@AblumHeart", SqlDbType.VarChar,50),
					new SqlParameter("@InAblumCount", SqlDbType.Int,4),
					new SqlParameter("@AblumPageCount", SqlDbType.Int,4),
					new SqlParameter("@AblumTemplet", SqlDbType.VarChar,50),
					new SqlParameter("@CostPrice", SqlDbType.Money,8),
					new SqlParameter("@SellPrice", SqlDbType.Money,8),
					new SqlParameter("@DiscountType", SqlDbType.Char,1),
					new SqlParameter("@DiscountValue", SqlDbType.Money,8),
					new SqlParameter("@AddPageCostPrice", SqlDbType.Money,8),
					new SqlParameter("@AddPageSellPrice", SqlDbType.Money,8),
					new SqlParameter("@AddPageDiscountType", SqlDbType.Char,1),
					new SqlParameter("@AddPageDiscountValue", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,100),
					new SqlParameter("@AblumSizeID", SqlDbType.Char,1),
					new SqlParameter("@Inf2", SqlDbType.Char,1),
					new SqlParameter("@Inf3", SqlDbType.Char,1),
					new SqlParameter("@Inf4", SqlDbType.Char,1),
					new SqlParameter("@Inf5", SqlDbType.Char,1)};
			// Positions mirror the array above, with index 0 bound to the where clause and 1 to 24
			// to the set list.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.ShopID;
			parameters[2].Value = model.AblumID;
			parameters[3].Value = model.AblumName;
			parameters[4].Value = model.ShortName;
			parameters[5].Value = model.AblumSize;
			parameters[6].Value = model.AblumType;
			parameters[7].Value = model.AblumHeart;
			parameters[8].Value = model.InAblumCount;
			parameters[9].Value = model.AblumPageCount;
			parameters[10].Value = model.AblumTemplet;
			parameters[11].Value = model.CostPrice;
			parameters[12].Value = model.SellPrice;
			parameters[13].Value = model.DiscountType;
			parameters[14].Value = model.DiscountValue;
			parameters[15].Value = model.AddPageCostPrice;
			parameters[16].Value = model.AddPageSellPrice;
			parameters[17].Value = model.AddPageDiscountType;
			parameters[18].Value = model.AddPageDiscountValue;
			parameters[19].Value = model.Remark;
			parameters[20].Value = model.AblumSizeID;
			parameters[21].Value = model.Inf2;
			parameters[22].Value = model.Inf3;
			parameters[23].Value = model.Inf4;
			parameters[24].Value = model.Inf5;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			
			// Deletes by ID only; a missing ID removes nothing, and the result of ExecuteSql is
			// not used.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("delete WareAblum ");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17)			};
			parameters[0].Value = ID;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string AblumID, string ShopID)
        {

            // Removes every row sharing this AblumID and ShopID, so if the pair is repeated in the
            // table, all copies go at once.
            StringBuilder strSql = new StringBuilder();
             strSql.Append("delete WareAblum ");
            strSql.Append(" where AblumID = @AblumID ");
            strSql.Append(" and ShopID = @ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
                    new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = AblumID;
            parameters[1].Value = ShopID;

            DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
        }
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareAblum GetModel(string ID)
		{
			
			// Lookup by ID. It returns the first row converted by GetModel(DataRow), or null if
			// there is no match.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * From WareAblum");
			strSql.Append(" where ID=@ID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
			parameters[0].Value = ID;

			MELSALIN.Model.WareAblum model=new MELSALIN.Model.WareAblum();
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
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.WareAblum GetModel(string AblumID, string ShopID)
        {
            // Lookup by AblumID and ShopID. The select has no order by, so if several rows share
            // the pair, which one comes back as Rows[0] is up to the database. Null means no row
            // matched.
            StringBuilder strSql=new StringBuilder();
            strSql.Append("select * from WareAblum ");
            strSql.Append(" where AblumID = @AblumID ");
            strSql.Append(" and ShopID = @ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@AblumID", SqlDbType.VarChar,50),
                    new SqlParameter("@ShopID", SqlDbType.VarChar,50)};
            parameters[0].Value = AblumID;
            parameters[1].Value = ShopID;

            Model.Ware model=new Model.Ware();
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
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * ");
			strSql.Append(" FROM WareAblum ");
			// With a blank or whitespace-only filter the whole table is returned. Otherwise the
			// text is placed after " where " unchanged, e.g. "ShopID='S1' and AblumType='T'"
			// selects that shop's rows of that type. A null filter throws at Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.WareAblum> GetList(string strWhere)
		{
			return GetList(GetDataSet(strWhere));
		}
		/// <summary>
		/// Converts each row of the first table, in the order the query returned them. An empty
		/// table yields an empty list, so callers can iterate without a null check.
		/// </summary>
		private IList<MELSALIN.Model.WareAblum> GetList(DataSet ds)
		{
			List<Model.WareAblum> modelList = new List<Model.WareAblum>();
			foreach (DataRow dr in ds.Tables[0].Rows)
			{
				modelList.Add(GetModel(dr));
			}
			return modelList;
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		private MELSALIN.Model.WareAblum GetModel(DataRow row)
		{
			// Cells are read by column name, so a missing or renamed column throws from the
			// DataRow indexer. The two counts go through GetInt and the five money columns plus
			// both discount values through GetDecimal. All remaining columns, including the
			// char(1) codes, go through GetString, so a model field's type must match the helper
			// used for its column.
			MELSALIN.Model.WareAblum model=new MELSALIN.Model.WareAblum();
			model.ID=MELSALIN.Common.ConvertObject.GetString(row["ID"]);
			model.ShopID=MELSALIN.Common.ConvertObject.GetString(row["ShopID"]);
			model.AblumID=MELSALIN.Common.ConvertObject.GetString(row["AblumID"]);
			model.AblumName=MELSALIN.Common.ConvertObject.GetString(row["AblumName"]);
			model.ShortName=MELSALIN.Common.ConvertObject.GetString(row["ShortName"]);
			model.AblumSize=MELSALIN.Common.ConvertObject.GetString(row["AblumSize"]);
			model.AblumType=MELSALIN.Common.ConvertObject.GetString(row["AblumType"]);
			model.AblumHeart=MELSALIN.Common.ConvertObject.GetString(row["AblumHeart"]);
			model.InAblumCount=MELSALIN.Common.ConvertObject.GetInt(row["InAblumCount"]);
			model.AblumPageCount=MELSALIN.Common.ConvertObject.GetInt(row["AblumPageCount"]);
			model.AblumTemplet=MELSALIN.Common.ConvertObject.GetString(row["AblumTemplet"]);
			model.CostPrice=MELSALIN.Common.ConvertObject.GetDecimal(row["CostPrice"]);
			model.SellPrice=MELSALIN.Common.ConvertObject.GetDecimal(row["SellPrice"]);
			model.DiscountType=MELSALIN.Common.ConvertObject.GetString(row["DiscountType"]);
			model.DiscountValue=MELSALIN.Common.ConvertObject.GetDecimal(row["DiscountValue"]);
			model.AddPageCostPrice=MELSALIN.Common.ConvertObject.GetDecimal(row["AddPageCostPrice"]);
			model.AddPageSellPrice=MELSALIN.Common.ConvertObject.GetDecimal(row["AddPageSellPrice"]);
			model.AddPageDiscountType=MELSALIN.Common.ConvertObject.GetString(row["AddPageDiscountType"]);
			model.AddPageDiscountValue=MELSALIN.Common.ConvertObject.GetDecimal(row["AddPageDiscountValue"]);
			model.Remark=MELSALIN.Common.ConvertObject.GetString(row["Remark"]);
			model.AblumSizeID=MELSALIN.Common.ConvertObject.GetString(row["AblumSizeID"]);
			model.Inf2=MELSALIN.Common.ConvertObject.GetString(row["Inf2"]);
			model.Inf3=MELSALIN.Common.ConvertObject.GetString(row["Inf3"]);
			model.Inf4=MELSALIN.Common.ConvertObject.GetString(row["Inf4"]);
			model.Inf5=MELSALIN.Common.ConvertObject.GetString(row["Inf5"]);
			return model;
		}

		#endregion  BasicMethod
	}
}
