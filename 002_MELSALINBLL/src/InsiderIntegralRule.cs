/*
 * Business layer for member points rules, forwarding storage to an IInsiderIntegralRule data
 * object. Two rows have reserved IDs. The ID of seventeen '0' characters holds the referral
 * points, and the ID of seventeen '1' characters holds a per-spend rule whose Remark "启用" or "禁用"
 * records whether it is on. All other rows are threshold rules. UpdateCommendMan and
 * UpdateEachMoney maintain the reserved rows, and the ShouldIntegral overloads read them to
 * compute points.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 会员积分规则 三层业务逻辑接口
	/// </summary>
	public class InsiderIntegralRule
	{
		/// <summary>
		/// Created once per instance by the factory.
		/// </summary>
		private readonly IInsiderIntegralRule dal = MELSALIN.DALFactory.DataAccess.CreateInsiderIntegralRule();
		public InsiderIntegralRule ()
		{}
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter ServerParameterObject = new ServerParameter();
            string strMaxID = "";
            do
            {
                // Server date-time strings are requested until dal.Exists reports one unused.
                strMaxID = ServerParameterObject.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));
            return strMaxID;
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
		public void Add(MELSALIN.Model.InsiderIntegralRule model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.InsiderIntegralRule model)
		{
			dal.Update(model);
		}
        /// <summary>
        /// 更新推荐人积分
        /// </summary>
        public void UpdateCommendMan(int IntegralValue)
        {
            MELSALIN.Model.InsiderIntegralRule MdlInsiderIntegralRule;
            string ID = new String('0', 17);
            // Inserts the referral row on first use; otherwise it loads the row and changes only
            // Integral, so Remark and ConsumeOverMoney keep their stored values.
            if (!dal.Exists(ID))
            {
                MdlInsiderIntegralRule = new MELSALIN.Model.InsiderIntegralRule();
                MdlInsiderIntegralRule.ID = ID;
                MdlInsiderIntegralRule.Integral = IntegralValue;
                MdlInsiderIntegralRule.ConsumeOverMoney = 0;
                MdlInsiderIntegralRule.Remark = "推荐积分";
                dal.Add(MdlInsiderIntegralRule);
                return;
            }
            MdlInsiderIntegralRule = dal.GetModel(ID);
            MdlInsiderIntegralRule.Integral = IntegralValue;
            dal.Update(MdlInsiderIntegralRule);
        }
        /// <summary>
        /// 更新每消费金额
        /// </summary>
        public void UpdateEachMoney(decimal ConsumeMoney, int IntegralValue, bool Enabled)
        {
            MELSALIN.Model.InsiderIntegralRule MdlInsiderIntegralRule;
            string ID = new String('1', 17);
            if (!dal.Exists(ID))
            {
                MdlInsiderIntegralRule = new MELSALIN.Model.InsiderIntegralRule();
                MdlInsiderIntegralRule.ID = ID;
                MdlInsiderIntegralRule.Integral = IntegralValue;
                MdlInsiderIntegralRule.ConsumeOverMoney = ConsumeMoney;
                // The enabled flag is stored as Remark text; ShouldIntegral(decimal) compares it
                // against exactly "启用".
                MdlInsiderIntegralRule.Remark = (Enabled ? "启用" : "禁用");
                dal.Add(MdlInsiderIntegralRule);
                return;
            }
            MdlInsiderIntegralRule = dal.GetModel(ID);
            MdlInsiderIntegralRule.ConsumeOverMoney = ConsumeMoney;
            MdlInsiderIntegralRule.Integral = IntegralValue;
            MdlInsiderIntegralRule.Remark = (Enabled ? "启用" : "禁用");
            dal.Update(MdlInsiderIntegralRule);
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
		public MELSALIN.Model.InsiderIntegralRule GetModel(string ID)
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
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.InsiderIntegralRule> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.InsiderIntegralRule> GetAllList(bool NotContainCommendMan)
        {
            if (NotContainCommendMan)
            {
                // Excludes both reserved rows so that only threshold rules remain.
                return dal.GetList(string.Format("ID <> '{0}' And ID <> '{1}'", new String('0', 17), new String('1', 17)));
            }
            return dal.GetList("");
        }
        /// <summary>
        /// 应得积分1
        /// </summary>
        public int ShouldIntegral()
        {
            MELSALIN.Model.InsiderIntegralRule MdlInsiderIntegralRule = dal.GetModel(new String('0', 17));
            // Returns 0 when the referral row has never been saved.
            return (MdlInsiderIntegralRule != null) ? MdlInsiderIntegralRule.Integral : 0;
        }
        /// <summary>
        /// 应得积分2
        /// </summary>
        public int ShouldIntegral(decimal ConsumeMoney)
        {
            MELSALIN.Model.InsiderIntegralRule MdlInsiderIntegralRule = dal.GetModel(new String('1', 17));
            if ((MdlInsiderIntegralRule != null) && (MdlInsiderIntegralRule.Remark == "启用"))
            {
                // Points accrue per whole block of spend: Integral 2, ConsumeOverMoney 100 and 350
                // spent give 2 * (int)3.5 = 2 * 3 = 6.
                return MdlInsiderIntegralRule.Integral * (int)(ConsumeMoney / MdlInsiderIntegralRule.ConsumeOverMoney);
            }
            string strWhere = string.Format("ID <> '{0}' And ID <> '{1}'", new String('0', 17), new String('1', 17));
            // Used when the per-spend rule is missing or disabled.
            DataView DataViewObject = dal.GetDataSet(strWhere).Tables[0].DefaultView;
            // Sorting thresholds from highest down makes the first match the largest one reached:
            // with 500, 200 and 100, a spend of 350 takes the points of the 200 row.
            DataViewObject.Sort = "ConsumeOverMoney Desc";
            foreach (DataRowView Rows in DataViewObject)
            {
                // Both columns are read back as text and parsed, so a non-numeric value throws
                // FormatException.
                if (decimal.Parse(Rows["ConsumeOverMoney"].ToString()) <= ConsumeMoney)
                {
                    return int.Parse(Rows["Integral"].ToString());
                }
            }
            // Reached when no threshold is at or below the spend, for example spending 50 when the
            // lowest threshold is 100.
            return 0;
        }
	}
}
