/*
 * Holds one refund row for a suite order, combined with the order's customer and suite data. It
 * carries the shop and order IDs, the refund date and amount, five reason flags with an
 * other-cause text, the customer, the suite name and money, the order taker, a growth flag and the
 * booking date. Many fields share names with SuiteOrder, but this class is separate and copies
 * nothing itself.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// ViewSuiteOrderBack 
	/// </summary>
	[Serializable]
	public class ViewSuiteOrderBack
	{
		#region Model
		private string _shopid;
		private string _orderid;
		private DateTime _backdate;
		/// <summary>
		/// BackMoney is a single decimal amount for this row, and it is not summed with any other
		/// refund here.
		/// </summary>
		private decimal _backmoney;
		/// <summary>
		/// The five Whether flags are independent bools, so several can be true at once.
		/// WhetherOther is not linked to OtherCause, which stays null unless it is set.
		/// </summary>
		private bool _whetherservice;
		private bool _whethershoot;
		private bool _whethertoilet;
		private bool _whetherevening;
		private bool _whetherother;
		private string _othercause;
		private string _customerid;
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _customerphone;
		private string _suitename;
		/// <summary>
		/// SuiteMoney is this object's own field, so setting it affects no SuiteOrder instance.
		/// </summary>
		private decimal _suitemoney;
		private string _orderman;
		private bool _whethergrowth;
		/// <summary>
		/// Like BackDate, BookingDate reads as the default DateTime until it is set.
		/// </summary>
		private DateTime _bookingdate;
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
		public DateTime BackDate
		{
			set{ _backdate=value;}
			get{return _backdate;}
		}
		public decimal BackMoney
		{
			set{ _backmoney=value;}
			get{return _backmoney;}
		}
		public bool WhetherService
		{
			set{ _whetherservice=value;}
			get{return _whetherservice;}
		}
		public bool WhetherShoot
		{
			set{ _whethershoot=value;}
			get{return _whethershoot;}
		}
		public bool WhetherToilet
		{
			set{ _whethertoilet=value;}
			get{return _whethertoilet;}
		}
		public bool WhetherEvening
		{
			set{ _whetherevening=value;}
			get{return _whetherevening;}
		}
		public bool WhetherOther
		{
			set{ _whetherother=value;}
			get{return _whetherother;}
		}
		public string OtherCause
		{
			set{ _othercause=value;}
			get{return _othercause;}
		}
		/// <summary>
		/// 客户ID
		/// </summary>
		public string CustomerID
		{
			set{ _customerid=value;}
			get{return _customerid;}
		}
		/// <summary>
		/// 是否会员
		/// </summary>
		public bool WhetherInsider
		{
			set{ _whetherinsider=value;}
			get{return _whetherinsider;}
		}
		/// <summary>
		/// 客户名1
		/// </summary>
		public string CustomerName1
		{
			set{ _customername1=value;}
			get{return _customername1;}
		}
		/// <summary>
		/// 客户名2
		/// </summary>
		public string CustomerName2
		{
			set{ _customername2=value;}
			get{return _customername2;}
		}
		/// <summary>
		/// 客户电话
		/// </summary>
		public string CustomerPhone
		{
			set{ _customerphone=value;}
			get{return _customerphone;}
		}
		/// <summary>
		/// 套系名称
		/// </summary>
		public string SuiteName
		{
			set{ _suitename=value;}
			get{return _suitename;}
		}
		/// <summary>
		/// 套系金额
		/// </summary>
		public decimal SuiteMoney
		{
			set{ _suitemoney=value;}
			get{return _suitemoney;}
		}
		/// <summary>
		/// 录单人
		/// </summary>
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		/// <summary>
		/// 是否营业额方式统计
		/// </summary>
		public bool WhetherGrowth
		{
			set{ _whethergrowth=value;}
			get{return _whethergrowth;}
		}
		public DateTime BookingDate
		{
			set{ _bookingdate=value;}
			get{return _bookingdate;}
		}
		#endregion Model

	}
}
