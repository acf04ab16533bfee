// 补齐：MELSALIN.IDAL.IInsiderArea（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderArea 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderArea 数据访问接口
    /// </summary>
    public interface IInsiderArea
    {
        /// <summary>
        /// AreaID keys Exists, Delete and GetModel, while Add and Update carry it inside the
        /// InsiderArea model.
        /// </summary>
        bool Exists(string AreaID);
        void Add(MELSALIN.Model.InsiderArea model);
        void Update(MELSALIN.Model.InsiderArea model);
        void Delete(string AreaID);
        MELSALIN.Model.InsiderArea GetModel(string AreaID);
        /// <summary>
        /// GetDataSet and GetList accept the same strWhere argument and return a DataSet or a list
        /// of InsiderArea models.
        /// </summary>
        DataSet GetDataSet(string strWhere);
        IList<MELSALIN.Model.InsiderArea> GetList(string strWhere);
    }
}
