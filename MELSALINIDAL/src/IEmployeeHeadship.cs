// 补齐：MELSALIN.IDAL.IEmployeeHeadship（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeHeadship 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeHeadship 数据访问接口
    /// </summary>
    public interface IEmployeeHeadship
    {
        /// <summary>
        /// Exists and Delete take HeadshipID and GetModel takes headshipID; only the case of the
        /// parameter name differs, and all three key on one string.
        /// </summary>
        bool Exists(string HeadshipID);
        void Add(MELSALIN.Model.EmployeeHeadship model);
        void Update(MELSALIN.Model.EmployeeHeadship model);
        void Delete(string HeadshipID);
        MELSALIN.Model.EmployeeHeadship GetModel(string headshipID);
        /// <summary>
        /// The query pair shares the strWhere argument; GetDataSet returns a DataSet, while GetList
        /// returns a list of EmployeeHeadship models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EmployeeHeadship> GetList(string strWhere);
    }
}
