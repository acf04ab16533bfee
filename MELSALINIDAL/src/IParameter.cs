// 补齐：MELSALIN.IDAL.IParameter（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.Parameter 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// Parameter 数据访问接口
    /// </summary>
    public interface IParameter
    {
        /// <summary>
        /// Every member is keyed by ShopID or takes a model. With no Delete, GetDataSet or GetList,
        /// records are handled one shop at a time.
        /// </summary>
        bool Exists(string ShopID);
        void Add(MELSALIN.Model.Parameter model);
        void Update(MELSALIN.Model.Parameter model);
        MELSALIN.Model.Parameter GetModel(string ShopID);
    }
}
