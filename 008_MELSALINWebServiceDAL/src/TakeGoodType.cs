/*
 * Implements ITakeGoodType by forwarding each call to ConfigWebService.SuiteOrder_dal. Models are
 * serialized to a string for Add and Update, and GetModel deserializes its reply as received.
 * DataSet and list replies go through StringPlus.UnZip before they are deserialized. No state is
 * held, so the methods do not depend on each other or on call order.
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
    /// TakeGoodType
    /// </summary>
    public class TakeGoodType : ITakeGoodType
    {
        /// <summary>
        /// The ID is passed as given, and the boolean comes back from SuiteOrder_dal unchanged.
        /// </summary>
        public bool Exists(string TakeTypeID)
        {
            return ConfigWebService.SuiteOrder_dal.TakeGoodType_Exists(TakeTypeID);
        }
        public void Add(MELSALIN.Model.TakeGoodType model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.TakeGoodType_Add(strSerialize);
        }
        public void Update(MELSALIN.Model.TakeGoodType model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.TakeGoodType_Update(strSerialize);
        }
        public void Delete(string TakeTypeID)
        {
            ConfigWebService.SuiteOrder_dal.TakeGoodType_Delete(TakeTypeID);
        }
        /// <summary>
        /// This reply is not unzipped; a null result stays null, and a wrongly typed object makes
        /// the cast throw InvalidCastException.
        /// </summary>
        public MELSALIN.Model.TakeGoodType GetModel(string TakeTypeID)
        {
            string strSerialize = ConfigWebService.SuiteOrder_dal.TakeGoodType_GetModel(TakeTypeID);
            return (MELSALIN.Model.TakeGoodType)Serialization.DeSerialize(strSerialize);

        }
        public DataSet GetDataSet(string strWhere)
        {
            string strSerialize = ConfigWebService.SuiteOrder_dal.TakeGoodType_GetDataSet(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// strWhere reaches SuiteOrder_dal untouched. The reply is unzipped before deserializing,
        /// and it must implement IList of TakeGoodType for the cast to succeed.
        /// </summary>
        public IList<MELSALIN.Model.TakeGoodType> GetList(string strWhere)
        {
            string strSerialize = ConfigWebService.SuiteOrder_dal.TakeGoodType_GetList(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (IList<MELSALIN.Model.TakeGoodType>)Serialization.DeSerialize(strSerialize);
        }

    }
}
