/*
 * Business logic for survey description entries keyed by an integer DataDescID. Each method
 * forwards to a data-access object from the DataAccess factory, and the only filter built here
 * selects entries of one SurveyType. Unlike the string-keyed classes there is no id retry loop;
 * GetMaxId simply returns what the data layer reports.
 */
using System.Collections.Generic;
using MELSALIN.Model;
using System.Data;
using MELSALIN.DALFactory;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 调查数据描述
    /// </summary>
    public class SurveyBasicData
    {
        /// <summary>
        /// Created per instance by the factory and used by every method.
        /// </summary>
        private readonly MELSALIN.IDAL.ISurveyBasicData dal = DataAccess.CreateSurveyBasicData();
        public SurveyBasicData()
        { }

        /// <summary>
        /// 获得数据列表中最大DataDescID
        /// </summary>
        public int GetMaxId()
        {
            // The maximum is read from the data layer at call time, and nothing here reserves it.
            return dal.GetMaxId();
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(int DataDescID)
        {
            return dal.Exists(DataDescID);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SurveyBasicData model)
        {
            dal.Add(model);
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SurveyBasicData model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(int DataDescID)
        {
            dal.Delete(DataDescID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SurveyBasicData GetModel(int DataDescID)
        {
            return dal.GetModel(DataDescID);
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }
        /// <summary>
        /// 获得所有数据
        /// </summary>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SurveyBasicData> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 通过类型获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SurveyBasicData> GetList(int SurveyType)
        {
            // The type is an int and goes in unquoted, so type 2 yields the condition SurveyType
            // =2.
            return dal.GetList(string.Format("SurveyType ={0}",SurveyType.ToString()));
        }
        /// <summary>
        /// 获得所有数据列表
        /// </summary>
        public IList<MELSALIN.Model.SurveyBasicData> GetAllList()
        {
            // An empty condition, the same one GetAllDataSet passes.
            return this.GetList("");
        }
    }
}
