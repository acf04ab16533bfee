/*
 * Business-logic layer for warehouse records that mostly forwards calls to one data-access object.
 * It adds two behaviours of its own. GetMaxId keeps asking for the server's date-time string until
 * the data layer reports that value unused, and returns it as a new key. GetList(string[]) turns
 * four optional filter values into one condition string, doubling single quotes in each value
 * through EscapeSql before the data layer runs it.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.DAL;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 业务逻辑类StockWare 的摘要说明。
	/// </summary>
	public class StockWare
	{
		/// <summary>
		/// The only state here: one data-access instance per business object, shared by all
		/// methods.
		/// </summary>
		private readonly MELSALIN.DAL.StockWare dal=new MELSALIN.DAL.StockWare();
		public StockWare()
		{}

        /// <summary>
        /// 获取编号，不重复
        /// </summary>
        /// <returns></returns>
        public string GetMaxId()
        {
            string id = ""; 
            // Each pass fetches a fresh server time string, and the loop ends only when Exists
            // reports that value absent, so the returned key was unused at the moment of the
            // check.
            do
            {
                id = Global.GetServerDateTimeString();
            } while (dal.Exists(id));
            return id;
        }

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ID)
		{
			return dal.Exists(ID);
		}
        /// <summary>
		/// 是否存在该记录
		/// </summary>
        public bool ExistsUniteField(string UniteField)
        {
            return dal.ExistsUniteField(UniteField);
        }

        /// <summary>
        /// 更新
        /// </summary>
        public void Update(string WareID, string newWareName)
        {
            dal.Update(WareID,newWareName);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            dal.Delete(ID);
        }

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.StockWare GetModel(string ID)
		{
			
			return dal.GetModel(ID);
		}

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.StockWare GetModelUniteField(string UniteField)
        {

            return dal.GetModelUniteField(UniteField);
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }

        /// <summary>
        /// 获得仓库列表
        /// </summary>
        public IList<Model.StockWare> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得筛选的数据列表
        /// </summary>
        public IList<Model.StockWare> GetList(string[] strFind)
        {
            // strFind must hold at least four entries in the order ID, name, material, spec; a
            // shorter array throws IndexOutOfRangeException.
            string StockID = strFind[0];
            string StockName = strFind[1];
            string Material = strFind[2];
            string Spec = strFind[3];
            // Starting from 1=1 lets every filter append the same " And ..." form; with all four
            // entries empty the condition stays 1=1. Example: {"A1","","",""} gives "1=1 And
            // WareID='A1'".
            string strWhere = "1=1";
            // A null entry also passes the != "" test; EscapeSql returns null, which concatenates
            // as nothing, so the condition compares that column with ''.
            if (StockID != "")
            {
                strWhere += string.Format(" And WareID='{0}'", EscapeSql(StockID));
            }
            if (StockName != "")
            {
                strWhere += string.Format(" And WareName='{0}'", EscapeSql(StockName));
            }
            if (Material != "")
            {
                strWhere += " And Material ='" + EscapeSql(Material) + "'";
            }
            if (Spec != "")
            {
                strWhere += " And Spec ='" + EscapeSql(Spec) + "'";
            }
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string EscapeSql(string value)
        {
            // Doubles each single quote so the value stays inside its quoted literal, e.g. O'Brien
            // becomes O''Brien; null is returned as null.
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<Model.StockWare> GetAllList()
        {
            // Same list query with an empty condition string.
            return dal.GetList("");
        }

	}
}
