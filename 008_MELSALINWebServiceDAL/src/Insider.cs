/*
 * Implements IInsider by sending each call to the Insider_dal member of ConfigWebService, with no
 * fields of its own. Writes serialize the model to a string with Serialization.Serialize. Reads
 * deserialize the reply and cast it, and list replies go through StringPlus.UnZip before that.
 * Besides the Exists, Add, Update, Delete and query methods, it passes ShopID and InsiderStart to
 * the service's GetMaxID and forwards an old and a new ID to UpdateID.
 */
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Insider
	/// </summary>
	public class Insider:IInsider
	{
        #region  BasicMethod
        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID(string ShopID,string InsiderStart)
        {
            // The service's string is returned as it comes, not parsed to a number, so callers get
            // whatever format the service uses.
            return ConfigWebService.Insider_dal.Insider_GetMaxID(ShopID,InsiderStart);
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string insiderID)
        {
            return ConfigWebService.Insider_dal.Insider_Exists(insiderID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Insider model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.Insider_Add(strModel);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Insider model)
        {
            string strModel = MELSALIN.Common.Serialization.Serialize(model);
            ConfigWebService.Insider_dal.Insider_Update(strModel);        
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void UpdateID(string OldInsiderID, string NewInsiderID)
        {
            // Only the two ID strings are sent, not a model, so unlike Update nothing is
            // serialized here.
            ConfigWebService.Insider_dal.Insider_UpdateID(OldInsiderID, NewInsiderID);
        }


        /// <summary>
        /// 删除一条数据
        /// </summary>
        public bool Delete(string insiderID)
        {
            // Unlike the other Delete methods in these classes, this one passes back the service's
            // bool rather than returning void.
            return ConfigWebService.Insider_dal.Insider_Delete(insiderID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Insider GetModel(string insiderID)
        {
            string str= ConfigWebService.Insider_dal.Insider_GetModel(insiderID);
            return (MELSALIN.Model.Insider)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            string str = ConfigWebService.Insider_dal.Insider_GetDataSet(strWhere);
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (DataSet)MELSALIN.Common.Serialization.DeSerialize(str);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Insider> GetList(string strWhere)
        {
            // The reply is unzipped, then deserialized and cast to IList<Insider>; strWhere
            // reaches the service unchanged.
            string str=ConfigWebService.Insider_dal.Insider_GetList(strWhere);
            str = MELSALIN.Common.StringPlus.UnZip(str);
            return (IList<MELSALIN.Model.Insider>)MELSALIN.Common.Serialization.DeSerialize(str);
        }
        #endregion  BasicMethod
        #region  ExtensionMethod

        #endregion  ExtensionMethod
    }
}
