/*
 * Implements IFixedAssets by forwarding each operation to ConfigWebService.Ware_dal. Models are
 * serialized to a string before Add and Update send them, and GetModel deserializes its reply
 * directly. DataSet and list replies are unzipped with StringPlus.UnZip before they are
 * deserialized, and no state is kept.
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
    /// FixedAssets
    /// </summary>
    public class FixedAssets : IFixedAssets
    {
        public bool Exists(string ID)
        {
            return ConfigWebService.Ware_dal.FixedAssets_Exists(ID);
        }
        /// <summary>
        /// The whole model travels as the single string that Serialization.Serialize returns.
        /// </summary>
        public void Add(MELSALIN.Model.FixedAssets model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.FixedAssets_Add(strSerialize);
        }
        public void Update(MELSALIN.Model.FixedAssets model)
        {
            string strSerialize = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.FixedAssets_Update(strSerialize);
        }
        public void Delete(string ID)
        {
            ConfigWebService.Ware_dal.FixedAssets_Delete(ID);
        }
        /// <summary>
        /// The reply is not unzipped; a null result stays null, and a wrongly typed object throws
        /// InvalidCastException at the cast.
        /// </summary>
        public MELSALIN.Model.FixedAssets GetModel(string ID)
        {
            string strSerialize = ConfigWebService.Ware_dal.FixedAssets_GetModel(ID);
            return (MELSALIN.Model.FixedAssets)Serialization.DeSerialize(strSerialize);

        }
        public DataSet GetDataSet(string strWhere)
        {
            string strSerialize = ConfigWebService.Ware_dal.FixedAssets_GetDataSet(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (DataSet)Serialization.DeSerialize(strSerialize);
        }
        /// <summary>
        /// UnZip has to come before DeSerialize. The cast needs the result to implement IList of
        /// FixedAssets, and strWhere is sent through unchanged.
        /// </summary>
        public IList<MELSALIN.Model.FixedAssets> GetList(string strWhere)
        {
            string strSerialize = ConfigWebService.Ware_dal.FixedAssets_GetList(strWhere);
            strSerialize = StringPlus.UnZip(strSerialize);
            return (IList<MELSALIN.Model.FixedAssets>)Serialization.DeSerialize(strSerialize);
        }

    }
}
