/*
 * Routes DeductSetupMakeOrderAmount record operations to the Employee_dal service proxy on
 * ConfigWebService. Models are sent as strings from Serialization.Serialize, and replies are
 * rebuilt with Serialization.DeSerialize and a cast. GetDataSet and GetList first run the reply
 * through StringPlus.UnZip, but GetModel does not. Delete returns nothing, so callers cannot tell
 * from it whether a record was removed.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:DeductSetupMakeOrderAmount
	/// </summary>
    public class DeductSetupMakeOrderAmount : IDeductSetupMakeOrderAmount
    {
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string DeductID)
        {
            return ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_Exists(DeductID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.DeductSetupMakeOrderAmount model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_Add(_strObject);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.DeductSetupMakeOrderAmount model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_Update(_strObject);
		}

		/// <summary>
		/// 删除一条数据
        /// </summary>
        public void Delete(string ShopID)
        {
            // The argument named ShopID is forwarded unchanged, while Exists and GetModel in this
            // class take a DeductID.
            ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_Delete(ShopID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.DeductSetupMakeOrderAmount GetModel(string DeductID)
		{
            string _strResult = ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_GetModel(DeductID);
            return (MELSALIN.Model.DeductSetupMakeOrderAmount)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_GetDataSet(strWhere);
            // UnZip runs before DeSerialize; if the rebuilt object is not a DataSet, the cast
            // throws InvalidCastException, and a null result passes through as null.
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
        }
        /// <summary>
        /// Follows the same path as GetDataSet, but the cast targets a typed list of models instead
        /// of a DataSet.
        /// </summary>
        public IList<MELSALIN.Model.DeductSetupMakeOrderAmount> GetList(string strWhere)
        {
            string _strResult = ConfigWebService.Employee_dal.DeductSetupMakeOrderAmount_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.DeductSetupMakeOrderAmount>)Serialization.DeSerialize(_strResult);
        }
	}
}
