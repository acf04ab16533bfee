/*
 * Implements IEmployeeHeadship by forwarding each call to the Employee_dal member of
 * ConfigWebService instead of touching a database directly. Models travel as strings. Add and
 * Update turn the model into a string with Serialization.Serialize before sending it. The read
 * methods turn the reply back with DeSerialize and a cast. The class keeps no fields, so calls can
 * come in any order. List replies pass through StringPlus.UnZip first, while GetModel's reply does
 * not.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;

namespace MELSALIN.WebServiceDAL
{
    public class EmployeeHeadship : IEmployeeHeadship
    {
        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string headshipID)
        {
            return ConfigWebService.Employee_dal.EmployeeHeadship_Exists(headshipID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.EmployeeHeadship model)
        {
            // The model is serialized here so that only a string crosses the service call; Update
            // does the same.
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.EmployeeHeadship_Add(strModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.EmployeeHeadship model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Employee_dal.EmployeeHeadship_Update(strModel);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string headshipID)
        {
            ConfigWebService.Employee_dal.EmployeeHeadship_Delete(headshipID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EmployeeHeadship GetModel(string headshipID)
        {
            string str = ConfigWebService.Employee_dal.EmployeeHeadship_GetModel(headshipID);
            // The cast must match the type of object DeSerialize produces; a reply of another type
            // makes this throw InvalidCastException.
            return (MELSALIN.Model.EmployeeHeadship)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string str = ConfigWebService.Employee_dal.EmployeeHeadship_GetDataSet(strWhere);
            // UnZip runs before DeSerialize, and swapping the order would hand DeSerialize the
            // unprocessed reply. strWhere is forwarded to the service unchanged, and GetList
            // follows the same order.
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (DataSet)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeHeadship> GetList(string strWhere)
        {
            string str = ConfigWebService.Employee_dal.EmployeeHeadship_GetList(strWhere);
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (IList<MELSALIN.Model.EmployeeHeadship>)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        #endregion  BasicMethod

        #region  ExtensionMethod

        #endregion  ExtensionMethod
    }
}
