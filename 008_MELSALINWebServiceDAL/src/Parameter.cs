/*
 * Reads and writes Parameter records, keyed by ShopID, through the System_dal service proxy on
 * ConfigWebService. Add and Update serialize the model into a string, and GetModel deserializes
 * the reply and casts it. This class offers no delete, list or DataSet call, so StringPlus.UnZip
 * is never used.
 */
using MELSALIN.IDAL;
using MELSALIN.Common;
using MELSALIN.Model;

namespace MELSALIN.WebServiceDAL
{
	/// <summary>
	/// 数据访问类:Parameter
	/// </summary>
    public class Parameter : IParameter
    {
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ShopID)
        {
            return ConfigWebService.System_dal.Parameter_Exists(ShopID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Parameter model)
        {
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.System_dal.Parameter_Add(_strObject);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Parameter model)
        {
            string _strObject = Serialization.Serialize(model);
            ConfigWebService.System_dal.Parameter_Update(_strObject);
        }


        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Parameter GetModel(string ShopID)
        {
            // The reply is deserialized without unzipping and cast to a Parameter.
            string _strResult = ConfigWebService.System_dal.Parameter_GetModel(ShopID);
            return (MELSALIN.Model.Parameter)Serialization.DeSerialize(_strResult);
        }
    }
}
