/*
 * Business layer for employee discount cards. Each public method forwards to an
 * IEmployeeDifferCard data object obtained from DataAccess, and adds lookups by shop and card
 * code, password checks and a discounted amount. CheckPwd, GetMinDicountMoney and UpdatePwd all
 * start from GetModel(ShopID, CardID), which builds a where clause with quotes doubled by
 * SqlEscape and takes the first matching row. Stored passwords are written through
 * StringPlus.Md5Encrypt, and CheckPwd compares against that form, so both paths must keep using
 * the same function.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using MELSALIN.Common;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 员工差异卡 三层业务逻辑接口
	/// </summary>
    public class EmployeeDifferCard
	{
        /// <summary>
        /// 员工差异卡对应的密码验证结果枚举值
        /// </summary>
        public enum AuthenticationResult
        {
            /// <summary>
            /// 员工卡不存在
            /// </summary>
            CardNoExist = 0,
            /// <summary>
            /// 验证密码不正确
            /// </summary>
            PwdNotRight = 1,
            /// <summary>
            /// 验证密码成功
            /// </summary>
            ValidatePass = 2
        }
        /// <summary>
        /// Created once per instance by the factory; every method below reaches storage only
        /// through it.
        /// </summary>
        private readonly IEmployeeDifferCard dal = MELSALIN.DALFactory.DataAccess.CreateEmployeeDifferCard();
		public EmployeeDifferCard ()
		{}
        /// <summary>
        /// 验证密码
        /// </summary>
        public AuthenticationResult CheckPwd(string ShopID, string CardID, string CardPwd)
        {
            Model.EmployeeDifferCard MdlEmployeeDifferCard = GetModel(ShopID, CardID);
            if (MdlEmployeeDifferCard != null)
            {
                // Both sides are trimmed: the typed password before hashing and the stored value
                // after reading, so surrounding whitespace on either side does not change the
                // result.
                if (StringPlus.Md5Encrypt(CardPwd.Trim()) == (MdlEmployeeDifferCard.CardPwd.Trim()))
                {
                    return AuthenticationResult.ValidatePass;
                }
                // Reached only when the card exists, so callers can tell a wrong password from an
                // unknown card.
                return AuthenticationResult.PwdNotRight;
            }
            return AuthenticationResult.CardNoExist;
        }
        /// <summary>
        /// 根据指定的消费金额获取符合条件的最低差异折扣金额
        /// </summary>
        public decimal GetMinDicountMoney(string ShopID, string CardID, decimal SumShouldReceiptMoney)
        {
            Model.EmployeeDifferCard MdlEmployeeDifferCard = GetModel(ShopID, CardID);
            if (MdlEmployeeDifferCard != null)
            {
                // MaxHighDicountValue is divided by 10, so a value of 8.5 scales 258 to 258 * 8.5
                // / 10 = 219.3.
                decimal Money = SumShouldReceiptMoney * MdlEmployeeDifferCard.MaxHighDicountValue / 10;
                // decimal.Round with no mode keeps no decimals and rounds halves to even: 219.3
                // gives 219, 218.5 gives 218 and 219.5 gives 220.
                return decimal.Round(Money, 0);
            }
            // With no matching card the full amount is returned, so no discount applies.
            return SumShouldReceiptMoney;
        }
		/// <summary>
		/// 取最大编码
		/// </summary>
		public string GetMaxID()
		{
            ServerParameter ServerParameterObject = new ServerParameter();
			string strMaxID ="";
			// Server date-time strings are drawn until one is not already a key; the loop ends
			// only when dal.Exists returns false.
			do 
			{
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
        /// 根据门店编码与卡编码判断指定员工卡是否已存在
        /// </summary>
        public bool Exists(string ShopID, string CardID)
        {
            // Matches on both shop and card; a row count above zero means at least one card,
            // counting duplicates.
            DataTable Table = dal.GetDataSet(string.Format("ShopID ='{0}' And CardID ='{1}'", SqlEscape(ShopID), SqlEscape(CardID))).Tables[0];
            return (Table.Rows.Count > 0);
        }

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.EmployeeDifferCard model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.EmployeeDifferCard model)
		{
			dal.Update(model);
		}
        /// <summary>
        /// 更新一条数据(修改密码)
        /// </summary>
        public void UpdatePwd(string ShopID, string CardID, string CardPwd)
        {
            Model.EmployeeDifferCard MdlEmployeeDifferCard = GetModel(ShopID, CardID);
            if (MdlEmployeeDifferCard != null)
            {
                // Only the password field changes; the rest of the loaded record is written back
                // as read. If the card is missing, nothing is saved and no error is raised.
                MdlEmployeeDifferCard.CardPwd = StringPlus.Md5Encrypt(CardPwd);
                dal.Update(MdlEmployeeDifferCard);
            }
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
        public MELSALIN.Model.EmployeeDifferCard GetModel(string ID)
		{
			return dal.GetModel(ID);
		}
        /// <summary>
        /// 根据门店编码和卡编码得到一个对象实体
        /// </summary>
        public MELSALIN.Model.EmployeeDifferCard GetModel(string ShopID, string CardID)
        {
            // When several rows match, the first in the order dal.GetList returns them is used.
            IList<Model.EmployeeDifferCard> MdlList = dal.GetList(string.Format("ShopID ='{0}' And CardID ='{1}'", SqlEscape(ShopID), SqlEscape(CardID)));
            if (MdlList.Count > 0)
            {
                return MdlList[0];
            }
            return null;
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
        public DataSet GetDataSet(MELSALIN.Model.Users MdlUser)
        {
            // Limits rows to the user's own shop.
            return dal.GetDataSet(string.Format("ShopID ='{0}'", SqlEscape(MdlUser.ShopID)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetAllDataSet()
        {
            // An empty where clause is passed to request every row.
            return dal.GetDataSet("");
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EmployeeDifferCard> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
        /// <summary>
        /// 以门店获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.EmployeeDifferCard> GetList(MELSALIN.Model.Users MdlUser)
        {
            return dal.GetList(string.Format("ShopID = '{0}'", SqlEscape(MdlUser.ShopID)));
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public IList<MELSALIN.Model.EmployeeDifferCard> GetAllList()
		{
            return GetList("");
		}
        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string SqlEscape(string Value)
        {
            // Doubles each single quote so that O'Neil becomes O''Neil and stays inside its quoted
            // literal; null stays null, which string.Format renders as empty.
            return Value == null ? null : Value.Replace("'", "''");
        }
	}
}
