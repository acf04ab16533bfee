/*
 * Backs IInsiderIntegralEdit with calls to ConfigWebService.Insider_dal, one call per method and
 * nothing stored locally. Models cross as serialized strings. Add and Update serialize before
 * sending, and GetModel deserializes the reply directly. GetDataSet and GetList unzip the reply
 * with Common.StringPlus.UnZip before deserializing it.
 */
using System.Collections.Generic;
using MELSALIN.IDAL;
namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:InsiderIntegralEdit
	/// </summary>
	public class InsiderIntegralEdit:IInsiderIntegralEdit
	{
		public InsiderIntegralEdit()
		{}
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string EditID)
		{
            return ConfigWebService.Insider_dal.InsiderIntegralEdit_Exists(EditID);
		}
        
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.InsiderIntegralEdit model)
		{
			// Add and Update build the string the same way and differ only in which Insider_dal
			// method receives it.
			string strJson=Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralEdit_Add(strJson);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderIntegralEdit model)
		{
            string strJson = Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.InsiderIntegralEdit_Update(strJson);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string EditID)
		{
            ConfigWebService.Insider_dal.InsiderIntegralEdit_Delete(EditID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.InsiderIntegralEdit GetModel(string EditID)
		{
            // The reply is cast without a check: null passes through as null, and any other type
            // throws InvalidCastException.
            string strJson = ConfigWebService.Insider_dal.InsiderIntegralEdit_GetModel(EditID);
            return (MELSALIN.Model.InsiderIntegralEdit)Common.Serialization.DeSerialize(strJson);
		}

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public System.Data.DataSet GetDataSet(string strWhere)
        {
            // The list reply must be unzipped before DeSerialize; strWhere is forwarded without
            // change.
            string strJson = ConfigWebService.Insider_dal.InsiderIntegralEdit_GetDataSet(strWhere);
            //解压缩
            strJson = Common.StringPlus.UnZip(strJson);
            return (System.Data.DataSet)Common.Serialization.DeSerialize(strJson);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralEdit> GetList(string strWhere)
        {
            // Identical in order to GetDataSet; only the Insider_dal method and the cast to IList
            // differ.
            string strJson = ConfigWebService.Insider_dal.InsiderIntegralEdit_GetList(strWhere);
            strJson = Common.StringPlus.UnZip(strJson);
            return (IList<MELSALIN.Model.InsiderIntegralEdit>)Common.Serialization.DeSerialize(strJson);
        }
    }
}
