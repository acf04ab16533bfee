/*
 * Implements IInsiderIntegralConsumeWare by sending every call to ConfigWebService.Insider_dal.
 * Add and Update serialize the model with Serialization.Serialize, and Exists and Delete pass the
 * ID straight through. GetModel deserializes the string it receives directly, while GetDataSet and
 * GetList first decompress it with StringPlus.UnZip. The class holds no fields, so calls may come
 * in any order.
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
    /// InsiderIntegralConsumeWare
    /// </summary>
    public class InsiderIntegralConsumeWare : IInsiderIntegralConsumeWare
    {
        public bool Exists(string ID)
        {
            return ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_Exists(ID);
        }
        /// <summary>
        /// Add and Update send the complete model as one serialized string and return nothing.
        /// </summary>
        public void Add(MELSALIN.Model.InsiderIntegralConsumeWare model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_Add(strSerialize);
        }
        public void Update(MELSALIN.Model.InsiderIntegralConsumeWare model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_Update(strSerialize);
        }
        public void Delete(string ID)
        {
            ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_Delete(ID);
        }
        /// <summary>
        /// The reply is deserialized without UnZip. A null stays null through the cast, and any
        /// other type raises InvalidCastException.
        /// </summary>
        public MELSALIN.Model.InsiderIntegralConsumeWare GetModel(string ID)
        {
            string strSerialize = ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_GetModel(ID);
            return (MELSALIN.Model.InsiderIntegralConsumeWare)Serialization.DeSerialize(strSerialize);

        }
        /// <summary>
        /// strWhere is forwarded as given. The reply is unzipped first because DeSerialize expects
        /// the decompressed text.
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string strSerialize = ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_GetDataSet(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// Same order as GetDataSet, but the result must implement IList of
        /// InsiderIntegralConsumeWare, or the cast throws.
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralConsumeWare> GetList(string strWhere)
        {
            string strSerialize = ConfigWebService.Insider_dal.InsiderIntegralConsumeWare_GetList(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (IList<MELSALIN.Model.InsiderIntegralConsumeWare>)Serialization.DeSerialize(strSerialize);
        }

    }
}
