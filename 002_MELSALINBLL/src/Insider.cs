/*
 * Business layer for members. Most methods forward to an IInsider data object, while the two
 * array-based GetList overloads assemble a where clause from search fields. Each non-empty field
 * adds one "And" condition after a leading "1=1". Text values pass through SqlEscape, and numeric
 * comparisons pass through SqlCompare, which rejects anything but an operator followed by a
 * number. GetMaxID(Users) reads the user's shop through the Shop business class to supply the
 * starting value for new member codes.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Text;
using System.Globalization;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 会员 三层业务逻辑接口
	/// </summary>
    public class Insider
	{
		/// <summary>
		/// Created once per instance by the factory; every data access goes through it.
		/// </summary>
		private readonly IInsider dal = MELSALIN.DALFactory.DataAccess.CreateInsider();
		public Insider ()
		{}
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID(string ShopID, string InsiderStart)
        {
            return dal.GetMaxID(ShopID, InsiderStart);
        }
        /// <summary>
        /// 取最大编码
        /// </summary>
        public string GetMaxID(MELSALIN.Model.Users MdlUser)
        {
            Shop BllShop = new Shop();
            MELSALIN.Model.Shop MdlShop = BllShop.GetModel(MdlUser.ShopID.Trim());
            // The shop's Inf2, trimmed, is passed as InsiderStart; when the shop is not found, an
            // empty string is passed instead.
            return dal.GetMaxID(MdlUser.ShopID.Trim(), MdlShop == null ? "" : MdlShop.Inf2.Trim());
        }
        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string InsiderID)
		{
			return dal.Exists(InsiderID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Insider model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Insider model)
		{
			dal.Update(model);
		}
        /// <summary>
        /// 更新会员卡编码(针对卡迁移)
        /// </summary>
        public void UpdateID(string OldInsiderID, string NewInsiderID)
        {
            dal.UpdateID(OldInsiderID, NewInsiderID);
        }
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public bool Delete(string InsiderID)
		{
			// Returns whatever success flag the data layer reports.
			return dal.Delete(InsiderID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Insider GetModel(string InsiderID)
		{
			return dal.GetModel(InsiderID);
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
		public IList<MELSALIN.Model.Insider> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 获取会员列表
        /// 参数StrFindWhere：(1门店ShopID) (2卡号InsiderID:模糊) (3男姓名ManName:模糊) (4女姓名:模糊) (5男手机ManPhone:精确) (6女手机WomanPhone:精确) (7QQ:模糊) (8来源ComeSource:精确) 
        /// (9区域AreaName:精确) (10等级CatalogName:精确) (11现有积分:>,<,=0) (12累计积分:>,<,=0) (13消费次数:>,<,=0) (14消费金额:>,<,=0) (15有效期开始:>=,<>=) (16有效期结束:<=,<>=)
        /// </summary>
        public IList<MELSALIN.Model.Insider> GetList(string[] strFindWhere)
        {
            // The array must hold at least sixteen entries in the order listed above; only an
            // entry equal to "" skips its filter.
            string ShopID = strFindWhere[0];
            string InsiderID = strFindWhere[1];
            string ManName = strFindWhere[2];
            string WomanName = strFindWhere[3];
            string ManPhone = strFindWhere[4];
            string WomanPhone = strFindWhere[5];
            string QQ = strFindWhere[6];
            string ComeSource = strFindWhere[7];
            string AreaName = strFindWhere[8];
            string CatalogName = strFindWhere[9];
            string InsiderCurIntegral = strFindWhere[10];
            string InsiderAddUpIntegral = strFindWhere[11];
            string SumConsumeTime = strFindWhere[12];
            string SumConsumeMoney = strFindWhere[13];
            string BookDateBegin = strFindWhere[14];
            string BookDateEnd = strFindWhere[15];
            StringBuilder strWhere = new StringBuilder();
            // "1=1" lets every later condition start with " And", whichever filters are present.
            strWhere.Append("1=1");
            // A head shop gets no shop filter and so sees members of all shops; other shops see
            // only their own.
            if ((ShopID != "") && (!new Shop().GetModel(ShopID).WhetherHead))
            {
                strWhere.Append(string.Format(" And ShopID ='{0}'", SqlEscape(ShopID)));
            }
            if (InsiderID != "")
            {
                // Card, name and QQ fields match anywhere in the column through '%value%', while
                // phone, source, area and level need an exact match.
                strWhere.Append(string.Format(" And InsiderID like '%{0}%'", SqlEscape(InsiderID)));
            }
            if (ManName != "")
            {
                strWhere.Append(string.Format(" And ManName like '%{0}%'", SqlEscape(ManName)));
            }
            if (WomanName != "")
            {
                strWhere.Append(string.Format(" And WomanName like '%{0}%'", SqlEscape(WomanName)));
            }
            if (ManPhone != "")
            {
                strWhere.Append(string.Format(" And ManPhone ='{0}'", SqlEscape(ManPhone)));
            }
            if (WomanPhone != "")
            {
                strWhere.Append(string.Format(" And WomanPhone ='{0}'", SqlEscape(WomanPhone)));
            }
            if (QQ != "")
            {
                // One QQ value is checked against both the man's and the woman's QQ columns.
                strWhere.Append(string.Format(" And (ManQQ like '%{0}%' Or WomanQQ like '%{1}%')", SqlEscape(QQ), SqlEscape(QQ)));
            }
            if (ComeSource != "")
            {
                strWhere.Append(string.Format(" And ComeSource = '{0}'", SqlEscape(ComeSource)));
            }
            if (AreaName != "")
            {
                strWhere.Append(string.Format(" And AreaName ='{0}'", SqlEscape(AreaName)));
            }
            if (CatalogName != "")
            {
                strWhere.Append(string.Format(" And CatalogName ='{0}'", SqlEscape(CatalogName)));
            }
            if (InsiderCurIntegral != "")
            {
                // SqlCompare turns input such as ">=100" into ">= 100", giving "And
                // InsiderCurIntegral >= 100".
                strWhere.Append(string.Format(" And InsiderCurIntegral {0}", SqlCompare(InsiderCurIntegral)));
            }
            if (InsiderAddUpIntegral != "")
            {
                strWhere.Append(string.Format(" And InsiderAddUpIntegral {0}", SqlCompare(InsiderAddUpIntegral)));
            }
            if (SumConsumeTime != "")
            {
                strWhere.Append(string.Format(" And SumConsumeTime {0}", SqlCompare(SumConsumeTime)));
            }
            if (SumConsumeMoney != "")
            {
                strWhere.Append(string.Format(" And SumConsumeMoney {0}", SqlCompare(SumConsumeMoney)));
            }
            if (BookDateBegin != "")
            {
                // The two date bounds are inclusive and are compared as quoted text against
                // BookDate.
                strWhere.Append(string.Format(" And BookDate >= '{0}'", SqlEscape(BookDateBegin)));
            }
            if (BookDateEnd != "")
            {
                strWhere.Append(string.Format(" And BookDate <= '{0}'", SqlEscape(BookDateEnd)));
            }
            // The finished clause goes to the data layer as one string.
            return dal.GetList(strWhere.ToString());
        }
        /// <summary>
        /// 获取会员列表
        /// 参数StrFindWhere：(1门店ShopID) (2男姓名ManName:模糊) (3女姓名:模糊) (4等级CatalogName:精确) (5手机ManPhone:模糊)
        /// </summary>
        public IList<MELSALIN.Model.Insider> GetList(string[] strFindWhere, bool WhetherFindNotManage)
        {
            // With the flag set, a five-entry array is read in the order shop, man's name, woman's
            // name, level, phone; otherwise the sixteen-entry form is used.
            if (WhetherFindNotManage)
            {
                string ShopID = strFindWhere[0];
                string ManName = strFindWhere[1];
                string WomanName = strFindWhere[2];
                string CatalogName = strFindWhere[3];
                string ManPhone = strFindWhere[4];
                StringBuilder strWhere = new StringBuilder();
                strWhere.Append("1=1");
                // Unlike in the sixteen-field search, the shop filter here applies even to the
                // head shop.
                if (ShopID != "")
                {
                    strWhere.Append(string.Format(" And ShopID ='{0}'", SqlEscape(ShopID)));
                }
                if (ManName != "")
                {
                    strWhere.Append(string.Format(" And ManName like '%{0}%'", SqlEscape(ManName)));
                }
                if (WomanName != "")
                {
                    strWhere.Append(string.Format(" And WomanName like '%{0}%'", SqlEscape(WomanName)));
                }
                if (CatalogName != "")
                {
                    strWhere.Append(string.Format(" And CatalogName ='{0}'", SqlEscape(CatalogName)));
                }
                if (ManPhone != "")
                {
                    // A partial phone number matches either partner's phone column.
                    strWhere.Append(string.Format(" And (ManPhone like '%{0}%' Or WomanPhone like '%{1}%')", SqlEscape(ManPhone), SqlEscape(ManPhone)));
                }
                return dal.GetList(strWhere.ToString());
            }
            // Falls back to the sixteen-entry search, so the array must then meet that overload's
            // length.
            return GetList(strFindWhere);
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Insider> GetAllList()
        {
            return GetList("");
        }
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SqlEscape(string Value)
        {
            // Doubles single quotes so that "O'Neil" becomes "O''Neil" inside a quoted literal;
            // null stays null.
            return Value == null ? null : Value.Replace("'", "''");
        }
        /// <summary>
        /// 将比较条件(运算符加数值)规范为SQL比较表达式
        /// </summary>
        private static string SqlCompare(string Value)
        {
            string Text = Value.Trim();
            // Two-character operators come first so that ">=5" is not read as ">" followed by
            // "=5".
            string[] Operators = { ">=", "<=", "<>", "!=", ">", "<", "=" };
            foreach (string Operator in Operators)
            {
                // Only the first operator the text starts with is tried; if the rest is not a
                // number, the loop stops and the method throws.
                if (Text.StartsWith(Operator, StringComparison.Ordinal))
                {
                    decimal Number;
                    // Invariant culture with NumberStyles.Number accepts a decimal point and
                    // thousands commas: "> 1,000.5" yields "> 1000.5".
                    if (decimal.TryParse(Text.Substring(Operator.Length).Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, out Number))
                    {
                        return Operator + " " + Number.ToString(CultureInfo.InvariantCulture);
                    }
                    break;
                }
            }
            // Reached when no operator starts the text or the number fails to parse, as with "abc"
            // or "=x".
            throw new ArgumentException("Invalid comparison condition: " + Value);
        }
	}
}
