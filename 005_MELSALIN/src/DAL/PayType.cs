/*
 * Keeps the PayType lookup table of ID and name. Add and Update share GetParameters, and GetModel
 * maps the first row or returns null. GetList appends a caller-written condition. This class has
 * no key generator, so callers supply the ID.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:PayType
	/// </summary>
	public class PayType
	{
		public PayType()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)};
			parameters[0].Value = ID;
			// Checks the key column only. Use ExistsName to check for a duplicate name.
			return DbHelperSQL.Exists("select count(1) from PayType where ID=@ID",parameters);
		}

		/// <summary>
		/// 是否存在该结算方式名称
		/// </summary>
		public bool ExistsName(string PayTypeName)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@PayTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = PayTypeName;
			// Exact match on the name, whichever ID owns it.
			return DbHelperSQL.Exists("select count(1) from PayType where PayTypeName=@PayTypeName",parameters);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.PayType model)
		{
			DbHelperSQL.ExecuteSql("insert into PayType(ID,PayTypeName) values (@ID,@PayTypeName)",GetParameters(model));
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.PayType model)
		{
			// @ID is used only in the where clause, so only the name can change.
			DbHelperSQL.ExecuteSql("update PayType set PayTypeName=@PayTypeName where ID=@ID",GetParameters(model));
		}

		/// <summary>
		/// Values are assigned by index. Both Add and Update bind by parameter name, so each
		/// parameter's name must match the SQL.
		/// </summary>
		private SqlParameter[] GetParameters(MELSALIN.Model.PayType model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17),
					new SqlParameter("@PayTypeName", SqlDbType.VarChar,50)};
			parameters[0].Value = model.ID;
			parameters[1].Value = model.PayTypeName;
			return parameters;
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)};
			parameters[0].Value = ID;
			DbHelperSQL.ExecuteSql("delete PayType where ID=@ID",parameters);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.PayType GetModel(string ID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.VarChar,17)};
			parameters[0].Value = ID;
			DataSet ds=DbHelperSQL.Query("select ID,PayTypeName from PayType where ID=@ID",parameters);
			// Null when no row has this ID.
			if(ds.Tables[0].Rows.Count>0)
			{
				MELSALIN.Model.PayType model=new MELSALIN.Model.PayType();
				model.ID=ConvertObject.GetString(ds.Tables[0].Rows[0]["ID"]);
				model.PayTypeName=ConvertObject.GetString(ds.Tables[0].Rows[0]["PayTypeName"]);
				return model;
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select ID,PayTypeName ");
			strSql.Append(" FROM PayType ");
			// strWhere is appended as written after "where". A blank string returns all rows, and
			// null throws on Trim.
			if(strWhere.Trim()!="")
			{
				strSql.Append(" where "+strWhere);
			}
			return DbHelperSQL.Query(strSql.ToString());
		}

		#endregion  BasicMethod
	}
}
