/*
 * Implements IFinanceMainMoneyIn by handing every call to ConfigWebService.Finance_dal and
 * converting between model objects and strings along the way. Add and Update turn the model into a
 * string with Serialization.Serialize before sending it. GetModel deserializes the string it gets
 * back directly, while the DataSet and list reads first pass it through StringPlus.UnZip. Settle
 * and GetThisMoney pass the shop ID through and return the decimal unchanged, and the class keeps
 * no state between calls.
 */
using System.Data;
using System.Collections;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;


namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// FinanceMainMoneyIn
    /// </summary>
    public class FinanceMainMoneyIn : IFinanceMainMoneyIn
    {
        public bool Exists(string FinanceID)
        {
            return ConfigWebService.Finance_dal.FinanceMainMoneyIn_Exists(FinanceID);
        }
        /// <summary>
        /// The whole model is sent as the one string that Serialization.Serialize produces, so this
        /// call relies on FinanceMainMoneyIn_Add accepting that same format.
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMainMoneyIn_Add(strSerialize);
        }
        public void Update(MELSALIN.Model.FinanceMainMoneyIn model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMainMoneyIn_Update(strSerialize);
        }
        public void Delete(string FinanceID)
        {
            ConfigWebService.Finance_dal.FinanceMainMoneyIn_Delete(FinanceID);
        }
        /// <summary>
        /// This string is deserialized as received, without UnZip. A null from DeSerialize comes
        /// back as null through the cast, and an object of any other type makes the cast throw
        /// InvalidCastException.
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyIn GetModel(string FinanceID)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyIn_GetModel(FinanceID);
            return (MELSALIN.Model.FinanceMainMoneyIn)Serialization.DeSerialize(strSerialize);

        }
        /// <summary>
        /// strWhere is forwarded untouched as the filter. UnZip must run before DeSerialize because
        /// this payload is handled as compressed text, and reversing the steps would hand
        /// compressed data to the deserializer.
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyIn_GetDataSet(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// Follows the same unzip-then-deserialize order as GetDataSet and selects rows by shop ID
        /// rather than by a filter string.
        /// </summary>
        public DataSet GetAllNotFinishService(string ShopID)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyIn_GetAllNotFinishService(ShopID);

            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        public IList<MELSALIN.Model.FinanceMainMoneyIn> GetList(string strWhere)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyIn_GetList(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (IList<MELSALIN.Model.FinanceMainMoneyIn>)Serialization.DeSerialize(strSerialize);
        }

        /// <summary>
        /// The decimal comes straight from Finance_dal, with no local calculation or rounding.
        /// </summary>
        public decimal Settle(string ShopID)
        {
            return ConfigWebService.Finance_dal.FinanceMainMoneyIn_Settle(ShopID);

        }

        public decimal GetThisMoney(string ShopID)
        {
            return ConfigWebService.Finance_dal.FinanceMainMoneyIn_GetThisMoney(ShopID);
        }
    }
}
