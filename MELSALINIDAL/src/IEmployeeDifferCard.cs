// 补齐：MELSALIN.IDAL.IEmployeeDifferCard（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.EmployeeDifferCard 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// EmployeeDifferCard 数据访问接口
    /// </summary>
    public interface IEmployeeDifferCard
    {
        /// <summary>
        /// The generic ID string keys Exists, Delete and GetModel. Add and Update take the whole
        /// EmployeeDifferCard model.
        /// </summary>
        bool Exists(string ID);
        void Add(MELSALIN.Model.EmployeeDifferCard model);
        void Update(MELSALIN.Model.EmployeeDifferCard model);
        void Delete(string ID);
        MELSALIN.Model.EmployeeDifferCard GetModel(string ID);
        /// <summary>
        /// GetDataSet and GetList take one strWhere string each, returning either an untyped
        /// DataSet or a list of EmployeeDifferCard models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.EmployeeDifferCard> GetList(string strWhere);
    }
}
