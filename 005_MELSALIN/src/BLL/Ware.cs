/*
 * Business-layer access to ware records that forwards most calls to one data-access object. Update
 * also compares the stored name with the new one and, when they differ after trimming, passes the
 * new name on to the stock-ware layer. GetAllTermDataSet builds a filter that returns one row for
 * each distinct value of a column the caller names.
 */
using System;
using MELSALIN.Model;
using System.Data;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 商品信息表BLL
    /// </summary>
    public class Ware
    {
        private readonly MELSALIN.DAL.Ware dal = new MELSALIN.DAL.Ware();
        /// <summary>
        /// 构造
        /// </summary>
        public Ware()
        {
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string WareID)
        {
            return dal.Exists(WareID);
        }

        /// <summary>
        /// 增加一条记录
        /// </summary>
        public void Add(Model.Ware model)
        {
            dal.Add(model);
        }

        /// <summary>
        /// 更新一条记录
        /// </summary>
        public void Update(Model.Ware model)
        {
            // The stored record is read before the write so the old name is still available. It
            // and its WareName are dereferenced below, so a missing record or a null name throws
            // after the ware row has already been updated.
            MELSALIN.Model.Ware tempModel = dal.GetModel(model.WareID);
            dal.Update(model);
            if (tempModel.WareName.Trim() != model.WareName.Trim())
            {
                StockWare swBLL = new StockWare();
                swBLL.Update(model.WareID, model.WareName);
            }
        }

        /// <summary>
        /// 删除一条记录
        /// </summary>
        public void Delete(string WareID)
        {
            dal.Delete(WareID);
        }


        /// <summary>
        /// 得到一个对象
        /// </summary>
        public Model.Ware GetModel(string WareID)
        {

            return dal.GetModel(WareID);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllTermDataSet(string strTerm)
        {
            string column = QuoteColumnName(strTerm);
            // For strTerm "Unit" this gives WareID in (select Max(WareID) from Ware group by
            // [Unit]) and [Unit]!=' '. That selects the highest-ID row for each Unit value and
            // skips blank values; NULL values also drop out because the comparison is not true for
            // them.
            string strWhere = " WareID in (select Max(WareID) from Ware group by "+column+") and " + column+ "!=' '";
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// The trimmed name is wrapped in brackets and any ] is doubled, so " a]b " becomes [a]]b].
        /// A null name throws.
        /// </summary>
        private static string QuoteColumnName(string name)
        {
            if (name == null)
            {
                throw new ArgumentNullException("name");
            }
            return "[" + name.Trim().Replace("]", "]]") + "]";
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllList()
        {
            return dal.GetList("");
        }
        /// <summary>
        /// 分页获取数据列表
        /// </summary>
        public DataSet GetList(int PageSize, int PageIndex, string strWhere)
        {
            return dal.GetList(PageSize, PageIndex, strWhere);
        }
    }
}
