// 补齐：MELSALIN.IDAL.IServerParameter（原工程中缺失；成员为 007 MELSALIN.SQLServerDAL.ServerParameter 的公共实例方法）
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Model;

namespace MELSALIN.IDAL
{
    /// <summary>
    /// ServerParameter 数据访问接口
    /// </summary>
    public interface IServerParameter
    {
        void Update(MELSALIN.Model.ServerParameter model);
        /// <summary>
        /// GetModel takes no key, so this interface exposes a single ServerParameter record, and
        /// Update receives only the model.
        /// </summary>
        MELSALIN.Model.ServerParameter GetModel();
        /// <summary>
        /// GetServerDateTime and GetServerDiskID take no arguments. The interface fixes no time
        /// zone for the DateTime and no format for the string.
        /// </summary>
        DateTime GetServerDateTime();
        string GetServerDiskID();
    }
}
