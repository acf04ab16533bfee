/*
 * Implements IFinanceMainMoneyOut as a thin layer over ConfigWebService.Finance_dal that mirrors
 * the money-in class. Writes serialize the model to a string before forwarding it. Single-record
 * reads deserialize the reply directly, while DataSet and list replies are decompressed with
 * StringPlus.UnZip first. Settle and GetThisMoney return the decimal they receive without changing
 * it, and no fields are shared between calls.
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
    /// FinanceMainMoneyOut
    /// </summary>
    public class FinanceMainMoneyOut : IFinanceMainMoneyOut
    {
        public bool Exists(string FinanceID)
        {
            return ConfigWebService.Finance_dal.FinanceMainMoneyOut_Exists(FinanceID);
        }
        /// <summary>
        /// Add and Update differ only in the Finance_dal method they call; both send the full model
        /// as one serialized string.
        /// </summary>
        public void Add(MELSALIN.Model.FinanceMainMoneyOut model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMainMoneyOut_Add(strSerialize);
        }
        public void Update(MELSALIN.Model.FinanceMainMoneyOut model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMainMoneyOut_Update(strSerialize);
        }
        public void Delete(string FinanceID)
        {
            ConfigWebService.Finance_dal.FinanceMainMoneyOut_Delete(FinanceID);
        }
        /// <summary>
        /// No UnZip step is applied here. A null result stays null after the cast, but an object of
        /// the wrong type makes it throw InvalidCastException.
        /// </summary>
        public MELSALIN.Model.FinanceMainMoneyOut GetModel(string FinanceID)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyOut_GetModel(FinanceID);
            return (MELSALIN.Model.FinanceMainMoneyOut)Serialization.DeSerialize(strSerialize);

        }
        public DataSet GetDataSet(string strWhere)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyOut_GetDataSet(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// The shop ID is the only input, and the reply is unzipped and then deserialized into a
        /// DataSet, in that order.
        /// </summary>
        public DataSet GetAllBackService(string ShopID)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyOut_GetAllBackService(ShopID);

            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// The deserialized object must really implement IList of FinanceMainMoneyOut, or the cast
        /// throws InvalidCastException; strWhere reaches Finance_dal unchanged.
        /// </summary>
        public IList<MELSALIN.Model.FinanceMainMoneyOut> GetList(string strWhere)
        {
            string strSerialize = ConfigWebService.Finance_dal.FinanceMainMoneyOut_GetList(strWhere); 
            strSerialize = StringPlus.UnZip(strSerialize);
            return (IList<MELSALIN.Model.FinanceMainMoneyOut>)Serialization.DeSerialize(strSerialize);
        }

        /// <summary>
        /// The amount is passed through as Finance_dal returns it; nothing is summed or rounded
        /// locally.
        /// </summary>
        public decimal Settle(string ShopID)
        {
           return  ConfigWebService.Finance_dal.FinanceMainMoneyOut_Settle(ShopID);
           
        }

        public decimal GetThisMoney(string ShopID)
        {
            return ConfigWebService.Finance_dal.FinanceMainMoneyOut_GetThisMoney(ShopID);
        }
    }
}
