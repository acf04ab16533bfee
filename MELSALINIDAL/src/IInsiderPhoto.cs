// 补齐：MELSALIN.IDAL.IInsiderPhoto（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.InsiderPhoto 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// InsiderPhoto 数据访问接口
    /// </summary>
    public interface IInsiderPhoto
    {
        void Add(MELSALIN.Model.InsiderPhoto model);
        /// <summary>
        /// Delete and GetDataSet take an InsiderID rather than a photo key or a filter string. This
        /// interface has no Exists, Update, GetModel or GetList.
        /// </summary>
        void Delete(string InsiderID);
        DataSet GetDataSet(string InsiderID);
    }
}
