// 补齐：MELSALIN.IDAL.IEmployeeHortatePunish（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeHortatePunish 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeHortatePunish 数据访问接口
    /// </summary>
    public interface IEmployeeHortatePunish
    {
        /// <summary>
        /// Exists, Delete and GetModel all key on an ID string. Delete returns nothing, so its
        /// effect is not reported to the caller.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.EmployeeHortatePunish model);
        void Update(MELSALIN.Model.EmployeeHortatePunish model);
        void Delete(string ID);
        MELSALIN.Model.EmployeeHortatePunish GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList accept the same strWhere argument and differ in returning a
        /// DataSet or typed EmployeeHortatePunish models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EmployeeHortatePunish> GetList(string strWhere);
    }
}
