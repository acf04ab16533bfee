/*
 * Holds one flattened row that combines final-payment values (FinalShouldMoney, FinalMan,
 * FinalDate) with customer, suite and order totals, as serializable get/set properties. Each value
 * is a copy in its own field, so editing this object changes no Customer or order object. No
 * setter validates or computes anything; money fields are decimal and unset dates read
 * DateTime.MinValue.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class ViewSuiteFinal
	{
		#region Model 视图_套系订单_终款 成员

		private string _orderid; 
		private string _serviceid; 
		private int _serialnumber; 
		private decimal _finalshouldmoney; 
		private string _finalman; 
		private DateTime _finaldate; 
		private string _remark; 
		private string _customerid; 
		/// <summary>
		/// WhetherInsider is stored beside CustomerName1 and CustomerName2; nothing here checks any
		/// of them against CustomerID.
		/// </summary>
		private bool _whetherinsider; 
		private string _customername1; 
		private string _customername2; 
		private string _suitename; 
		private DateTime _bookingdate; 
		/// <summary>
		/// SuiteMoney, SumShouldMoney and SumFactMoney are separate stored decimals; none is
		/// derived here, so a gap such as SumShouldMoney 5000 against SumFactMoney 3000 shows only
		/// if the caller subtracts them to get 2000.
		/// </summary>
		private decimal _suitemoney; 
		private decimal _sumshouldmoney; 
		private decimal _sumfactmoney; 
		private string _orderman; 
		/// <summary>
		/// WhetherGrowth, WhetherOver and WhetherBack are independent flags defaulting to false; no
		/// setter prevents any combination of them.
		/// </summary>
		private bool _whethergrowth; 
		private bool _whetherover; 
		private bool _whetherback; 
		private string _shopid; 

		public string OrderID
		{
			get{ return _orderid; }
			set{ _orderid =value; }
		}

		public string ServiceID
		{
			get{ return _serviceid; }
			set{ _serviceid =value; }
		}

		public int SerialNumber
		{
			get{ return _serialnumber; }
			set{ _serialnumber =value; }
		}

		public decimal FinalShouldMoney
		{
			get{ return _finalshouldmoney; }
			set{ _finalshouldmoney =value; }
		}

		public string FinalMan
		{
			get{ return _finalman; }
			set{ _finalman =value; }
		}

		public DateTime FinalDate
		{
			get{ return _finaldate; }
			set{ _finaldate =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		public string CustomerID
		{
			get{ return _customerid; }
			set{ _customerid =value; }
		}

		public bool WhetherInsider
		{
			get{ return _whetherinsider; }
			set{ _whetherinsider =value; }
		}

		public string CustomerName1
		{
			get{ return _customername1; }
			set{ _customername1 =value; }
		}

		public string CustomerName2
		{
			get{ return _customername2; }
			set{ _customername2 =value; }
		}

		public string SuiteName
		{
			get{ return _suitename; }
			set{ _suitename =value; }
		}

		public DateTime BookingDate
		{
			get{ return _bookingdate; }
			set{ _bookingdate =value; }
		}

		public decimal SuiteMoney
		{
			get{ return _suitemoney; }
			set{ _suitemoney =value; }
		}

		public decimal SumShouldMoney
		{
			get{ return _sumshouldmoney; }
			set{ _sumshouldmoney =value; }
		}

		public decimal SumFactMoney
		{
			get{ return _sumfactmoney; }
			set{ _sumfactmoney =value; }
		}

		public string OrderMan
		{
			get{ return _orderman; }
			set{ _orderman =value; }
		}

		public bool WhetherGrowth
		{
			get{ return _whethergrowth; }
			set{ _whethergrowth =value; }
		}

		public bool WhetherOver
		{
			get{ return _whetherover; }
			set{ _whetherover =value; }
		}

		public bool WhetherBack
		{
			get{ return _whetherback; }
			set{ _whetherback =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		#endregion
	}
}
