/*
 * Passes FinanceMoneyInType record operations through to the Finance_dal service proxy on
 * ConfigWebService. Each write turns the model into a string with Serialization.Serialize. Each
 * read rebuilds an object with Serialization.DeSerialize and casts it to the expected type. For
 * lists and DataSets, StringPlus.UnZip is applied to the reply before it is deserialized; single
 * models skip that step.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:FinanceMoneyInType
	/// </summary>
	public class FinanceMoneyInType:IFinanceMoneyInType
	{
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string TypeID)
        {
            return ConfigWebService.Finance_dal.FinanceMoneyInType_Exists(TypeID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.FinanceMoneyInType model)
		{
            // The whole model is sent as one string, so the service receives every field, not just
            // the changed ones.
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMoneyInType_Add(_strObject);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.FinanceMoneyInType model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMoneyInType_Update(_strObject);

		}

		/// <summary>
		/// 删除一条数据
        /// </summary>
        public void Delete(string TypeID)
        {
            // The TypeID is forwarded unchanged; no existence check is made before deleting.
            ConfigWebService.Finance_dal.FinanceMoneyInType_Delete(TypeID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.FinanceMoneyInType GetModel(string TypeID)
		{
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyInType_GetModel(TypeID);
            // The reply is deserialized directly, without UnZip, and then cast to the model type.
            return (MELSALIN.Model.FinanceMoneyInType)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyInType_GetDataSet(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
		}
        public IList<MELSALIN.Model.FinanceMoneyInType> GetList(string strWhere)
		{
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyInType_GetList(strWhere);
            // The unzipped string must deserialize to a list of this model type, or the cast below
            // throws.
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.FinanceMoneyInType>)Serialization.DeSerialize(_strResult);
		}
	}
}
