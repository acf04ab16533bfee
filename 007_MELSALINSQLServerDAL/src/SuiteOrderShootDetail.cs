/*
 * Reads and writes rows of the SuiteOrderShootDetail table on SQL Server and turns them into
 * MELSALIN.Model.SuiteOrderShootDetail objects. Each public method builds SQL in a StringBuilder
 * and runs it through the static DbHelperSQL helper. Exists, Update and GetModel(string) select a
 * row by ID, but Delete selects by ServiceID, so one Delete can remove several rows. List reads
 * pass from GetList(string) through GetDataSet to the private GetList(DataSet), which uses the
 * private GetModel(DataRow) for each row, as GetModel(string) does.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;//Please add references
using MELSALIN.Common;
using System.Collections.Generic;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SuiteOrderShootDetail
	/// </summary>
	public class SuiteOrderShootDetail:ISuiteOrderShootDetail
	{
        /// <summary>
        /// The class has no fields, so every call stands alone and no set-up order is needed.
        /// </summary>
        public SuiteOrderShootDetail()
		{}
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            StringBuilder strSql = new StringBuilder();
            // The count query gives one number of rows with this ID, which DbHelperSQL.Exists
            // turns into the returned bool.
            strSql.Append("select count(1) from SuiteOrderShootDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,50)			};
            parameters[0].Value = ID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteOrderShootDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into SuiteOrderShootDetail(");
            // The six columns pair by position with the six values in the next list, so the two
            // lists must be edited together.
            strSql.Append("ID,ServiceID,AddressType,ShootStyle,ShootPhotoAmount,DressType)");
            strSql.Append(" values (");
            strSql.Append("@ID,@ServiceID,@AddressType,@ShootStyle,@ShootPhotoAmount,@DressType)");
            // These indexes drive the assignments below. For example, parameters[4] is
            // @ShootPhotoAmount as Int and receives model.ShootPhotoAmount. Adding a parameter in
            // the middle shifts every later index.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AddressType", SqlDbType.VarChar,50),
					new SqlParameter("@ShootStyle", SqlDbType.VarChar,50),
					new SqlParameter("@ShootPhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@DressType", SqlDbType.VarChar,50)};
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ServiceID;
            parameters[2].Value = model.AddressType;
            parameters[3].Value = model.ShootStyle;
            parameters[4].Value = model.ShootPhotoAmount;
            parameters[5].Value = model.DressType;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteOrderShootDetail model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update SuiteOrderShootDetail set ");
            // Every non-key column is overwritten from the model, so unset model properties
            // replace the stored values.
            strSql.Append("ServiceID=@ServiceID,");
            strSql.Append("AddressType=@AddressType,");
            strSql.Append("ShootStyle=@ShootStyle,");
            strSql.Append("ShootPhotoAmount=@ShootPhotoAmount,");
            strSql.Append("DressType=@DressType");
            // ID is used only to find the row. With no match, nothing is updated and no result is
            // returned.
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char,17),
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50),
					new SqlParameter("@AddressType", SqlDbType.VarChar,50),
					new SqlParameter("@ShootStyle", SqlDbType.VarChar,50),
					new SqlParameter("@ShootPhotoAmount", SqlDbType.Int,4),
					new SqlParameter("@DressType", SqlDbType.VarChar,50)};
            // Index 0 is the WHERE key, and indexes 1 to 5 follow the SET order above.
            parameters[0].Value = model.ID;
            parameters[1].Value = model.ServiceID;
            parameters[2].Value = model.AddressType;
            parameters[3].Value = model.ShootStyle;
            parameters[4].Value = model.ShootPhotoAmount;
            parameters[5].Value = model.DressType;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ServiceID)
        {

            StringBuilder strSql = new StringBuilder();
            strSql.Append("delete SuiteOrderShootDetail ");
            // The filter is ServiceID, not ID, so every detail row that shares the given ServiceID
            // is deleted at once.
            strSql.Append(" where ServiceID=@ServiceID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ServiceID", SqlDbType.VarChar,50)			};
            parameters[0].Value = ServiceID;

            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteOrderShootDetail GetModel(string ID)
        {

            StringBuilder strSql = new StringBuilder();
            // select * returns every column that GetModel(DataRow) indexes by name.
            strSql.Append("select * From SuiteOrderShootDetail");
            strSql.Append(" where ID=@ID ");
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Char)			};
            parameters[0].Value = ID;

            MELSALIN.Model.SuiteOrderShootDetail model = new MELSALIN.Model.SuiteOrderShootDetail();
            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            // Only the first returned row becomes a model. An empty result returns null, which
            // callers must handle.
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
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is appended verbatim, e.g. "ServiceID='A'" gives select * FROM
            // SuiteOrderShootDetail where ServiceID='A'. A null strWhere throws at Trim().
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select * ");
            strSql.Append(" FROM SuiteOrderShootDetail ");
            // An empty or whitespace-only filter omits WHERE, so every row is returned.
            if (strWhere.Trim() != "")
            {
                strSql.Append(" where " + strWhere);
            }
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        ///得到一个对象列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteOrderShootDetail> GetList(string strWhere)
        {
            // This is the usual way to get all details for one ServiceID, since no other method
            // here reads by that column.
            return GetList(GetDataSet(strWhere));
        }

        /// <summary>
        /// 构建对象列表
        /// </summary>
        /// <param name="ds"></param>
        /// <returns></returns>
        private IList<MELSALIN.Model.SuiteOrderShootDetail> GetList(DataSet ds)
        {
            // The result is never null. Zero rows yield an empty list, and the order follows the
            // DataSet rows.
            List<MELSALIN.Model.SuiteOrderShootDetail> SuiteOrderShootDetailList = new List<MELSALIN.Model.SuiteOrderShootDetail>();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                SuiteOrderShootDetailList.Add(GetModel(row));
            }

            return SuiteOrderShootDetailList;
        }

        /// <summary>
        /// 构建对象实体
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        private MELSALIN.Model.SuiteOrderShootDetail GetModel(DataRow row)
        {
            MELSALIN.Model.SuiteOrderShootDetail model = new MELSALIN.Model.SuiteOrderShootDetail();
            // Each column named here must be in the row. ShootPhotoAmount is read through GetInt
            // to match its Int parameter, and the other columns are read as strings.
            model.ID = ConvertObject.GetString(row["ID"]);
            model.ServiceID = ConvertObject.GetString(row["ServiceID"]);
            model.AddressType = ConvertObject.GetString(row["AddressType"]);
            model.ShootStyle = ConvertObject.GetString(row["ShootStyle"]);
            model.ShootPhotoAmount = ConvertObject.GetInt(row["ShootPhotoAmount"]);
            model.DressType = ConvertObject.GetString(row["DressType"]);

            return model;
        }

        #endregion  BasicMethod
	}
}
