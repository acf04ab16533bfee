/*
 * Forwards every read and write of photo retouching type records to the shared SuiteOrder service
 * proxy in ConfigWebService. Add and Update send the model serialized to a string. GetModel
 * deserializes a plain string reply, while GetDataSet and GetList unzip their reply first. Exists
 * and Delete pass the key straight through.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 数据访问类:修图类型表
    /// </summary>
    public class EditPicType : IEditPicType
    {

        #region  ExtensionMethod
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string EditPicTypeID)
        {
            return ConfigWebService.SuiteOrder_dal.EditPicType_Exists(EditPicTypeID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EditPicType model)
        {
            // The model crosses the service boundary as one serialized string; Update uses the
            // same form.
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.EditPicType_Add(s_model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EditPicType model)
        {
            string s_model = Common.Serialization.Serialize(model);
            ConfigWebService.SuiteOrder_dal.EditPicType_Update(s_model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string EditPicTypeID)
        {
            ConfigWebService.SuiteOrder_dal.EditPicType_Delete(EditPicTypeID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EditPicType GetModel(string EditPicTypeID)
        {
            // The reply is deserialized directly, without the UnZip step that the list methods
            // need.
            string s_model = ConfigWebService.SuiteOrder_dal.EditPicType_GetModel(EditPicTypeID);
            return (MELSALIN.Model.EditPicType)Common.Serialization.DeSerialize(s_model);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            // The filter text is sent as given. The compressed reply is unzipped and then cast to
            // DataSet.
            string s_dataset = ConfigWebService.SuiteOrder_dal.EditPicType_GetDataSet(strWhere);
            s_dataset = Common.StringPlus.UnZip(s_dataset);
            return (DataSet)Common.Serialization.DeSerialize(s_dataset);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EditPicType> GetList(string strWhere)
        {
            // strWhere is passed unchanged. The unzipped reply must deserialize to an IList of
            // EditPicType, or the cast throws InvalidCastException.
            string s_result = ConfigWebService.SuiteOrder_dal.EditPicType_GetList(strWhere);
            s_result = Common.StringPlus.UnZip(s_result);
            return (IList<MELSALIN.Model.EditPicType>)Common.Serialization.DeSerialize(s_result);
        }
        #endregion  ExtensionMethod
    }
}
