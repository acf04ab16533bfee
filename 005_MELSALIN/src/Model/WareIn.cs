using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类WareIn 。采购单
	/// </summary>
	[Serializable]
	public class WareIn
	{
		public WareIn()
		{}
		#region Model
		private string _orderid;
		private string _provideid;
		private DateTime _orderdate;
		private string _orderman;
		private decimal _shouldmoney;
		private decimal _firstmoney;
		private DateTime _moneydate;
		private string _paymoneyman;
		private string _receiptmoneyman;
		private string _paytype;
		private string _payticketid;
		private string _remark;
		private bool _whetherover;
		private string _comeandgoshouldmoney;
		/// <summary>
		/// 采购单号
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 供应商编号
		/// </summary>
		public string ProvideID
		{
			set{ _provideid=value;}
			get{return _provideid;}
		}
		/// <summary>
		/// 制单日期
		/// </summary>
		public DateTime OrderDate
		{
			set{ _orderdate=value;}
			get{return _orderdate;}
		}
		/// <summary>
		/// 制单人
		/// </summary>
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		/// <summary>
		/// 应付款
		/// </summary>
		public decimal ShouldMoney
		{
			set{ _shouldmoney=value;}
			get{return _shouldmoney;}
		}
		/// <summary>
		/// 已付款
		/// </summary>
		public decimal FirstMoney
		{
			set{ _firstmoney=value;}
			get{return _firstmoney;}
		}
		/// <summary>
		/// 付款日期
		/// </summary>
		public DateTime MoneyDate
		{
			set{ _moneydate=value;}
			get{return _moneydate;}
		}
		/// <summary>
		/// 付款办理人
		/// </summary>
		public string PayMoneyMan
		{
			set{ _paymoneyman=value;}
			get{return _paymoneyman;}
		}
		/// <summary>
		/// 收款人
		/// </summary>
		public string ReceiptMoneyMan
		{
			set{ _receiptmoneyman=value;}
			get{return _receiptmoneyman;}
		}
		/// <summary>
		/// 付款方式
		/// </summary>
		public string PayType
		{
			set{ _paytype=value;}
			get{return _paytype;}
		}
		/// <summary>
		/// 付款单号
		/// </summary>
		public string PayTicketID
		{
			set{ _payticketid=value;}
			get{return _payticketid;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		/// <summary>
		/// 是否结清到帐
		/// </summary>
		public bool WhetherOver
		{
			set{ _whetherover=value;}
			get{return _whetherover;}
		}
		/// <summary>
		/// 上期应付款
		/// </summary>
		public string ComeAndGoShouldMoney
		{
			set{ _comeandgoshouldmoney=value;}
			get{return _comeandgoshouldmoney;}
		}
		#endregion Model

	}
}
