/*
 * Forwards WareCheckDetail record operations to the Ware_dal service proxy on ConfigWebService.
 * Models go out as strings from Serialization.Serialize, and replies come back through
 * Serialization.DeSerialize and a cast. List and DataSet replies are run through StringPlus.UnZip
 * first.
 */
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:WareCheckDetail
    /// </summary>
    public class WareCheckDetail : IWareCheckDetail
    {
        /// <summary>
        /// Returns the service's bool unchanged; no serialization is involved.
        /// </summary>
        public bool Exists(string WareCheckDetailID)
        {
            return ConfigWebService.Ware_dal.WareCheckDetail_Exists(WareCheckDetailID);
        }

        /// <summary>
        /// Sends the whole model as one serialized string and returns nothing.
        /// </summary>
        public void Add(MELSALIN.Model.WareCheckDetail model)
        {
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareCheckDetail_Add(_strObject);
        }

        public void Update(MELSALIN.Model.WareCheckDetail model)
        {
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Ware_dal.WareCheckDetail_Update(_strObject);
        }

        /// <summary>
        /// Forwards the ID to the service and reports nothing back.
        /// </summary>
        public void Delete(string WareCheckDetailID)
        {
            ConfigWebService.Ware_dal.WareCheckDetail_Delete(WareCheckDetailID);
        }

        /// <summary>
        /// Deserializes the reply without unzipping, then casts it to the model type.
        /// </summary>
        public MELSALIN.Model.WareCheckDetail GetModel(string WareCheckDetailID)
        {
            string _strResult = ConfigWebService.Ware_dal.WareCheckDetail_GetModel(WareCheckDetailID);
            return (MELSALIN.Model.WareCheckDetail)Serialization.DeSerialize(_strResult);
        }

        public DataSet GetDataSet(string strWhere)
        {
            string _strResult = ConfigWebService.Ware_dal.WareCheckDetail_GetDataSet(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
        }

        /// <summary>
        /// Unzips the reply, then deserializes it into a typed list; a mismatched type throws at
        /// the cast.
        /// </summary>
        public IList<MELSALIN.Model.WareCheckDetail> GetList(string strWhere)
        {
            string _strResult = ConfigWebService.Ware_dal.WareCheckDetail_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.WareCheckDetail>)Serialization.DeSerialize(_strResult);
        }
    }
}
