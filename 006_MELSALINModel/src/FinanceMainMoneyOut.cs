/*
 * Holds one finance record tied to an order and a customer, as a serializable bag of sixteen
 * read-write properties, each writing straight to its private field with no checks or derived
 * values. Shop, order, service and customer identifiers are strings, the amount is a decimal, and
 * the points and serial number are ints. Unset fields therefore read as null, 0, false or
 * DateTime.MinValue.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:主营业务收款实体类
	/// </summary>
	[Serializable]
	public class FinanceMainMoneyOut
	{
		public FinanceMainMoneyOut()
		{}
		#region Model
		private string _financeid;
		private string _shopid;
		private string _orderid;
		private string _serviceid;
		private string _moneyoutcause;
		private decimal _moneyvalue;
		private string _paytype;
		private string _receiptmoneyman;
		private string _paymoneyman;
		private int _integralvalue;
		private int _serialnumber;
		private DateTime _moneydate;
		private string _remark;
		private string _customerid;
		private bool _whetherinsider;
		private bool _whethersettle;
		public string FinanceID
		{
			set{ _financeid=value;}
			get{return _financeid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string MoneyOutCause
		{
			set{ _moneyoutcause=value;}
			get{return _moneyoutcause;}
		}
		/// <summary>
		/// MoneyValue is a decimal, so amounts keep exact cents instead of binary floating-point
		/// rounding, and nothing here restricts its sign.
		/// </summary>
		public decimal MoneyValue
		{
			set{ _moneyvalue=value;}
			get{return _moneyvalue;}
		}
		public string PayType
		{
			set{ _paytype=value;}
			get{return _paytype;}
		}
		public string ReceiptMoneyMan
		{
			set{ _receiptmoneyman=value;}
			get{return _receiptmoneyman;}
		}
		public string PayMoneyMan
		{
			set{ _paymoneyman=value;}
			get{return _paymoneyman;}
		}
		/// <summary>
		/// 产生积分数量
		/// </summary>
		public int IntegralValue
		{
			set{ _integralvalue=value;}
			get{return _integralvalue;}
		}
		/// <summary>
		/// SerialNumber is stored as given, and nothing here generates it or checks that it is
		/// unique.
		/// </summary>
		public int SerialNumber
		{
			set{ _serialnumber=value;}
			get{return _serialnumber;}
		}
		public DateTime MoneyDate
		{
			set{ _moneydate=value;}
			get{return _moneydate;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string CustomerID
		{
			set{ _customerid=value;}
			get{return _customerid;}
		}
		/// <summary>
		/// WhetherInsider and WhetherSettle both default to false, so a record built without
		/// setting them reads as not insider and unsettled.
		/// </summary>
		public bool WhetherInsider
		{
			set{ _whetherinsider=value;}
			get{return _whetherinsider;}
		}
		public bool WhetherSettle
		{
			set{ _whethersettle=value;}
			get{return _whethersettle;}
		}
		#endregion Model

	}
}
