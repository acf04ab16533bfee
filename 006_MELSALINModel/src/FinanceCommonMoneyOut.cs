using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// FinanceCommonMoneyOut 
	/// </summary>
	[Serializable]
	public class FinanceCommonMoneyOut
	{
		#region Model
		/// <summary>
		/// General expense entry for a shop; income categories are kept in FinanceMoneyInType.
		/// </summary>
		private string _id;
		private string _shopid;
		private DateTime _moneydate;
		/// <summary>
		/// Type kept as text, not a TypeID reference.
		/// </summary>
		private string _moneytype;
		private decimal _moneyvalue;
		private string _dealman;
		/// <summary>
		/// Marks the entry as settled; false when the entry is new.
		/// </summary>
		private bool _whethersettle;
		private string _remark;
		/// <summary>
		/// 记录ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// 日期
		/// </summary>
		public DateTime MoneyDate
		{
			set{ _moneydate=value;}
			get{return _moneydate;}
		}
		/// <summary>
		/// 类型
		/// </summary>
		public string MoneyType
		{
			set{ _moneytype=value;}
			get{return _moneytype;}
		}
		/// <summary>
		/// 金额
		/// </summary>
		public decimal MoneyValue
		{
			set{ _moneyvalue=value;}
			get{return _moneyvalue;}
		}
		/// <summary>
		/// 经办人
		/// </summary>
		public string DealMan
		{
			set{ _dealman=value;}
			get{return _dealman;}
		}
		/// <summary>
		/// 是否已结算
		/// </summary>
		public bool WhetherSettle
		{
			set{ _whethersettle=value;}
			get{return _whethersettle;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
