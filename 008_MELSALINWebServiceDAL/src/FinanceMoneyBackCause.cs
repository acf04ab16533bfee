/*
 * Sends FinanceMoneyBackCause record operations to the Finance_dal service proxy exposed by
 * ConfigWebService. Writes serialize the model into a string with Serialization.Serialize. Reads
 * deserialize the returned string and cast it, and GetDataSet and GetList run StringPlus.UnZip
 * first while GetModel does not. Only Exists returns a status; Add, Update and Delete return
 * nothing, and no exception is caught.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:FinanceMoneyBackCause
	/// </summary>
    public class FinanceMoneyBackCause : IFinanceMoneyBackCause
    {
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string CauseID)
        {
            return ConfigWebService.Finance_dal.FinanceMoneyBackCause_Exists(CauseID);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
        public void Add(MELSALIN.Model.FinanceMoneyBackCause model)
		{
            // The model is serialized in full before sending; this method neither changes it nor
            // reads anything back.
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMoneyBackCause_Add(_strObject);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
        public void Update(MELSALIN.Model.FinanceMoneyBackCause model)
		{
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.Finance_dal.FinanceMoneyBackCause_Update(_strObject);
		}

		/// <summary>
		/// 删除一条数据
        /// </summary>
        public void Delete(string CauseID)
        {
            // Returns nothing, so the only failure signal is an exception from the service call.
            ConfigWebService.Finance_dal.FinanceMoneyBackCause_Delete(CauseID);
		}


		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.FinanceMoneyBackCause GetModel(string CauseID)
		{
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyBackCause_GetModel(CauseID);
            return (MELSALIN.Model.FinanceMoneyBackCause)Serialization.DeSerialize(_strResult);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyBackCause_GetDataSet(strWhere);
            // The reply must be unzipped before DeSerialize; a DataSet cast on any other object
            // throws InvalidCastException.
            _strResult = StringPlus.UnZip(_strResult);
            return (DataSet)Serialization.DeSerialize(_strResult);
        }
        public IList<MELSALIN.Model.FinanceMoneyBackCause> GetList(string strWhere)
        {
            string _strResult = ConfigWebService.Finance_dal.FinanceMoneyBackCause_GetList(strWhere);
            _strResult = StringPlus.UnZip(_strResult);
            return (IList<MELSALIN.Model.FinanceMoneyBackCause>)Serialization.DeSerialize(_strResult);
        }
	}
}
