/*
 * Forwards general finance receipt records to the shared Finance service proxy in
 * ConfigWebService. Record writes send a serialized model string. Single reads deserialize the
 * reply directly, and each DataSet or list reply is unzipped with Common.StringPlus.UnZip first.
 * Settle and GetThisMoney differ from the rest: they take a shop key and return a decimal straight
 * from the service, with no serialization at all.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:财务通用收款
	/// </summary>
	public class FinanceCommonMoneyIn : IFinanceCommonMoneyIn
	{	
		#region 自定义

        /// <summary>
        /// 是否已存在
        /// </summary>
        public bool Exists(string ID)
        {
            // The boolean comes back from the service unchanged.
            return ConfigWebService.Finance_dal.FinanceCommonMoneyIn_Exists(ID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            // The service takes the record as a string, so the model is serialized before the
            // call; Update follows the same order.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceCommonMoneyIn_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.FinanceCommonMoneyIn model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceCommonMoneyIn_Update(s_model);
        }
   
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            ConfigWebService.Finance_dal.FinanceCommonMoneyIn_Delete(ID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.FinanceCommonMoneyIn GetModel(string ID)
        {
            // This single-record reply is deserialized without unzipping.
            string s_model = ConfigWebService.Finance_dal.FinanceCommonMoneyIn_GetModel(ID);
            return (MELSALIN.Model.FinanceCommonMoneyIn)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // strWhere is sent unchanged, and the compressed reply is unzipped before it is
            // deserialized.
            string s_dataset = ConfigWebService.Finance_dal.FinanceCommonMoneyIn_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 通用收款按照收款类型汇总
        /// </summary>
        public DataSet GetDataSetMoneyInType(string ShopID)
        {
            // Unlike GetDataSet, this takes a ShopID rather than a filter string. Any grouping by
            // receipt type happens on the service side; here the reply is only unzipped and
            // deserialized.
            string s_dataset = ConfigWebService.Finance_dal.FinanceCommonMoneyIn_GetDataSetMoneyInType(ShopID);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.FinanceCommonMoneyIn> GetList(string strWhere)
        {
            // The unzipped reply must deserialize to an IList of FinanceCommonMoneyIn, or the cast
            // throws InvalidCastException.
            string s_result = ConfigWebService.Finance_dal.FinanceCommonMoneyIn_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.FinanceCommonMoneyIn>)Common.Serialization.DeSerialize(s_result);
        }

        /// <summary>
        /// 结算
        /// </summary>
        public decimal Settle(string ShopID)
        {
            // The decimal is returned exactly as the service computes it, since scalar replies
            // skip the unzip and deserialize steps.
            return ConfigWebService.Finance_dal.FinanceCommonMoneyIn_Settle(ShopID);

        }

        /// <summary>
        /// 获得金额
        /// </summary>
        public decimal GetThisMoney(string ShopID)
        {
            // Like Settle, this is a plain decimal round trip keyed by ShopID.
            return ConfigWebService.Finance_dal.FinanceCommonMoneyIn_GetThisMoney(ShopID);
        }
        #endregion 自定义
    }
}
