/*
 * Manages payment-type records by handing storage to a data-access PayType object and adding two
 * lookups by name. New IDs come from GetMaxId, which builds a timestamp string and checks it
 * against Exists until it finds an unused one. The name lookups build a filter string for GetList
 * and read the first table of the returned DataSet.
 */
using System;
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 付款方式
    /// </summary>
    public class PayType
    {
        private readonly MELSALIN.DAL.PayType dal = new MELSALIN.DAL.PayType();
        public PayType()
        { }

        #region  BasicMethod

        /// <summary>
        /// ID最大值
        /// </summary>
        /// <returns></returns>
        public string GetMaxId()
        {
            string strID = "";
            do
            {
                // Each pass rereads the local clock, so a retry after a collision gets a later
                // timestamp.
                DateTime myDateTime = DateTime.Now;
                strID = (myDateTime.Year).ToString();
                // Right keeps the last two characters after the zeros are prefixed, so month 3
                // becomes "003" and then "03". The result is a 17-character string of year, month,
                // day, hour, minute, second and a three-digit millisecond.
                strID += Microsoft.VisualBasic.Strings.Right("00" + (myDateTime.Month).ToString(), 2);
                strID += Microsoft.VisualBasic.Strings.Right("00" + (myDateTime.Day).ToString(), 2);
                strID += Microsoft.VisualBasic.Strings.Right("00" + (myDateTime.Hour).ToString(), 2);
                strID += Microsoft.VisualBasic.Strings.Right("00" + (myDateTime.Minute).ToString(), 2);
                strID += Microsoft.VisualBasic.Strings.Right("00" + (myDateTime.Second).ToString(), 2);
                strID += Microsoft.VisualBasic.Strings.Right("000" + (myDateTime.Millisecond).ToString(), 3);
            }
            while (Exists(strID));
            return strID;
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string ID)
        {
            return dal.Exists(ID);
        }
        public bool ExistsName(string PayTypeName)
        {
            return dal.ExistsName(PayTypeName);
        }

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.PayType model)
        {
            dal.Add(model);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.PayType model)
        {
            dal.Update(model);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string ID)
        {
            dal.Delete(ID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.PayType GetModel(string ID)
        {
            return dal.GetModel(ID);
        }

        /// <summary>
        /// 根据名称获取付款方式ID
        /// </summary>
        public string GetHeadshipID(string PayTypeName)
        {
            // Quotes in the name are doubled and surrounding spaces are dropped before the name
            // goes into the filter, so a name that contains an apostrophe still matches as literal
            // text.
            DataTable dt = dal.GetList("PayTypeName='" + PayTypeName.Trim().Replace("'", "''") + "'").Tables[0];
            if (dt.Rows.Count > 0)
            {
                // When several rows share the name, only the first returned row is used. No match
                // gives an empty string instead of null.
                return dt.Rows[0]["ID"].ToString().Trim();
            }
            return "";
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllList()
        {
            // An empty filter string asks the data layer for every row.
            return dal.GetList("");
        }
        /// <summary>
        /// 获取所有的付款方式名称
        /// </summary>
        /// <returns></returns>
        public System.Collections.ArrayList GetAllHeadshipNames()
        {
            // Names are trimmed and kept in the row order that the data layer returns, and
            // duplicates are not removed.
            DataTable dt = dal.GetList("").Tables[0];
            System.Collections.ArrayList values = new System.Collections.ArrayList();
            foreach (DataRow dr in dt.Rows)
            {
                values.Add(dr["PayTypeName"].ToString().Trim());
            }
            return values;
        }
        #endregion  BasicMethod
    }
}
