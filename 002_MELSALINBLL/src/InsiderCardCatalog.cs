/*
 * Member card catalog entries are handled by forwarding to one IInsiderCardCatalog data object,
 * made once per instance. Besides plain lookups by ID, one GetModel overload picks the card tier
 * for a points value by scanning all catalog rows from the highest LowestIntegral down. Another
 * overload finds an entry by catalog name when asked to. New IDs are server date-time strings,
 * requested again while already in use.
 */
using System.Collections.Generic;
using System;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 业务层
    /// </summary>
    public class InsiderCardCatalog
    {
        #region 构造函数
        private readonly IInsiderCardCatalog dal = DataAccess.CreateInsiderCardCatalog();
        public InsiderCardCatalog()
        { }
        #endregion  成员方法

        #region 具体方法

        /// <summary>
        /// 获取最大~ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter MyServerParameter = new ServerParameter();
            string MyNewID = "";
            do
            {
                // Keeps asking for the server time string until no catalog entry has it as an ID.
                MyNewID = MyServerParameter.GetServerDateTimeString();
            } while (dal.Exists(MyNewID));
            return MyNewID;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string CardCatalogID)
        {
            return dal.Exists(CardCatalogID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderCardCatalog model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.InsiderCardCatalog model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string CardCatalogID)
        {

            dal.Delete(CardCatalogID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.InsiderCardCatalog GetModel(string CardCatalogID)
        {
            return dal.GetModel(CardCatalogID);
        }

        /// <summary>
        /// 根据积分获取卡牌类型
        /// </summary>
        public MELSALIN.Model.InsiderCardCatalog GetModel(int intIntegralValue)
        {
            // Loads every catalog row with an empty condition and sorts a view over them, so tiers
            // are compared from the highest threshold down.
            DataView MyDataView = dal.GetDataSet("").Tables[0].DefaultView;
            MyDataView.Sort = "LowestIntegral DESC";
            foreach (DataRowView MyDataRowView in MyDataView)
            {
                // The first row whose LowestIntegral the value reaches is the highest tier earned.
                // With thresholds 0, 500 and 2000, a value of 800 skips 2000 and returns the 500
                // entry; a value equal to a threshold also qualifies.
                if ((decimal)intIntegralValue >= decimal.Parse(MyDataRowView["LowestIntegral"].ToString()))
                {
                    // The matching row is fetched again by its trimmed ID, costing a second query,
                    // so that a full model is returned.
                    return GetModel(MyDataRowView["CardCatalogID"].ToString().Trim());
                }
            }
            // Reached when the value is below every threshold or the catalog is empty.
            return null;

        }
        /// <summary>
        /// 根据卡牌类型或名称获取卡牌详细信息
        /// </summary>
        public MELSALIN.Model.InsiderCardCatalog GetModel(string CardCatalogIDOrName, bool WhetherCatalogName)
        {
            if (!WhetherCatalogName)
            {
                // With the flag false, the text is treated as an ID, the same as GetModel(string).
                return dal.GetModel(CardCatalogIDOrName);
            }
            else
            {
                // Names must match exactly. If several entries share a name, the first one the
                // data layer returns is used; if none matches, null is returned.
                IList<MELSALIN.Model.InsiderCardCatalog> MyList = dal.GetList(string.Format("CatalogName ='{0}'", SqlText.Quote(CardCatalogIDOrName)));
                if (MyList.Count > 0)
                {
                    return MyList[0];
                }
                else
                {
                    return null;
                }
            }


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
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardCatalog> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }

        /// <summary>
        /// 获得数据实体列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderCardCatalog> GetAllList()
        {
            // The empty literal picks GetList(string) and sends an empty condition.
            return GetList("");
        }
        #endregion
    }
}
