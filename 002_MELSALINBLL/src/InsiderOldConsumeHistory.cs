/*
 * Forwards old consumption history records to the data layer and builds a member-and-shop filter.
 * GetList(InsiderID, ShopID) adds an InsiderID condition and a ShopID condition only for non-empty
 * inputs, and qualifies each column with the InsiderOldConsumeHistory table name. Other methods
 * pass their arguments through, and GetMaxID retries the server's date-time string until it is not
 * an existing key.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Text;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
   public class InsiderOldConsumeHistory
    {
       /// <summary>
       /// Shared data-access instance for every method of this object.
       /// </summary>
       private readonly IInsiderOldConsumeHistory dal = DataAccess.CreateInsiderOldConsumeHistory();
       public InsiderOldConsumeHistory()
       { }
       #region  BasicMethod


       /// <summary>
       /// 得到最大ID
       /// </summary>
       public string GetMaxID()
       {
           ServerParameter para = new ServerParameter();
           string strid = "";
           // Repeats until Exists no longer finds the server string as an ID.
           do
           {
               strid = para.GetServerDateTimeString();
           }
           while (dal.Exists(strid));
           return strid;
       }
       /// <summary>
       /// 是否存在该记录
       /// </summary>
       public bool Exists(string ID)
       {
           return dal.Exists(ID);
       }


       /// <summary>
       /// 增加一条数据
       /// </summary>
       public void Add(MELSALIN.Model.InsiderOldConsumeHistory model)
       {
           dal.Add(model);
       }
       /// <summary>
       /// 更新一条数据
       /// </summary>
       public void Update(MELSALIN.Model.InsiderOldConsumeHistory model)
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
       public MELSALIN.Model.InsiderOldConsumeHistory GetModel(string ID)
       {
           return dal.GetModel(ID);
       }

       /// <summary>
       /// 获得数据列表
       /// </summary>
       public DataSet GetDataSet(string strWhere)
       {
           return dal.GetDataSet(strWhere);
       }

       /// <summary>
       /// 获得数据列表
       /// </summary>
       /// <returns></returns>
       public DataSet GetAllDataSet()
       {
           return dal.GetDataSet("");
       }
       /// <summary>
       /// 获得数据列表
       /// </summary>
       public IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(string strWhere)
       {
           return dal.GetList(strWhere);
       }
       /// <summary>
       /// 获得数据列表(按会员和所属门店)
       /// </summary>
       /// <param name="InsiderID">会员号</param>
       /// <param name="ShopID">门店号</param>
       /// <returns></returns>
       public IList<MELSALIN.Model.InsiderOldConsumeHistory> GetList(string InsiderID, string ShopID)
       {
           System.Text.StringBuilder strB = new System.Text.StringBuilder();
           // Starting with 1=1 lets each condition begin with And; with both inputs empty, the
           // clause matches all rows.
           strB.Append("1=1");
           if (InsiderID != "")
           {
               // Columns carry the InsiderOldConsumeHistory prefix, so the clause needs that table
               // name to be visible in the data layer's query.
               strB.Append(String.Format("{0}{1}{2}", " And InsiderOldConsumeHistory.InsiderID ='", SqlText.Escape(InsiderID), "'"));
           }
           if (ShopID != "")
           {
               // For member M01 in shop A01 the clause becomes 1=1 And
               // InsiderOldConsumeHistory.InsiderID ='M01' And InsiderOldConsumeHistory.ShopID =
               // 'A01'.
               strB.Append(String.Format("{0}{1}{2}", " And InsiderOldConsumeHistory.ShopID = '", SqlText.Escape(ShopID), "'"));
           }

           return dal.GetList(strB.ToString());
       }

       /// <summary>
       /// 获得数据列表
       /// </summary>
       /// <returns></returns>
       public IList<MELSALIN.Model.InsiderOldConsumeHistory> GetAllList()
       {
           // A single argument binds to GetList(string), so the empty string is used as the filter
           // directly.
           return GetList("");
       }

       #endregion
    }
}
