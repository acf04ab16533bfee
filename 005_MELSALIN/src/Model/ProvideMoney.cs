using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类ProvideMoney 。供应商往来款
	/// </summary>
	[Serializable]
	public class ProvideMoney
	{
		public ProvideMoney()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _parentorderid;
		private string _provideid;
		private DateTime _moneydate;
		private string _paymoneyman;
		private string _receiptmoneyman;
		private decimal _money;
		private string _paytype;
		private string _payticketid;
		private int _ordertype;
		private string _remark;
		private string _comeandgoshouldmoney;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 单据编号
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 所属采购单/退货单编号
		/// </summary>
		public string ParentOrderID
		{
			set{ _parentorderid=value;}
			get{return _parentorderid;}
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
		/// 日期
		/// </summary>
		public DateTime MoneyDate
		{
			set{ _moneydate=value;}
			get{return _moneydate;}
		}
		/// <summary>
		/// 付款人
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
		/// 金额
		/// </summary>
		public decimal Money
		{
			set{ _money=value;}
			get{return _money;}
		}
		/// <summary>
		/// 结算方式
		/// </summary>
		public string PayType
		{
			set{ _paytype=value;}
			get{return _paytype;}
		}
		/// <summary>
		/// 票据号
		/// </summary>
		public string PayTicketID
		{
			set{ _payticketid=value;}
			get{return _payticketid;}
		}
		/// <summary>
		/// 类型:0 应付款,1 实付款,2 应退款,3 退款
		/// </summary>
		public int OrderType
		{
			set{ _ordertype=value;}
			get{return _ordertype;}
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
		/// 上期往来余额
		/// </summary>
		public string ComeAndGoShouldMoney
		{
			set{ _comeandgoshouldmoney=value;}
			get{return _comeandgoshouldmoney;}
		}
		#endregion Model

	}
}
