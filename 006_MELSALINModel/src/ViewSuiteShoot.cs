/*
 * Holds one flattened row that pairs a shooting record (staff names, ShootDate, ShootShouldMoney)
 * with customer, suite, booking and order-total data, as serializable get/set properties. The
 * shooting members repeat names from SuiteOrderShoot, but each value here is a separate copy, so
 * changing this object leaves any SuiteOrderShoot untouched. Nothing is derived: money is decimal
 * and unset dates read DateTime.MinValue.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class ViewSuiteShoot
	{
		#region Model 视图_套系拍摄表 成员

		private string _serviceid; 
		private string _orderid; 
		/// <summary>
		/// SerialNumber defaults to 0 and is only stored; nothing here numbers shoots within an
		/// order.
		/// </summary>
		private int _serialnumber; 
		private string _orderman; 
		private string _shootman; 
		private string _toiletman; 
		private string _flowman; 
		private DateTime _shootdate; 
		private string _customerid; 
		private bool _whetherinsider; 
		private string _customername1; 
		private string _customername2; 
		private string _suitename; 
		private DateTime _bookingdate; 
		/// <summary>
		/// SuiteMoney, ShootShouldMoney, SecondConsumeMoney, SumShouldMoney and SumFactMoney are
		/// five independent decimals; setting SuiteMoney to 3000 and SecondConsumeMoney to 500
		/// leaves SumShouldMoney at 0 on a new instance, since no sum is computed here.
		/// </summary>
		private decimal _suitemoney; 
		private decimal _shootshouldmoney; 
		private decimal _secondconsumemoney; 
		private decimal _sumshouldmoney; 
		private decimal _sumfactmoney; 
		/// <summary>
		/// WhetherGrowth, WhetherOver and WhetherBack are unrelated stored flags; any combination,
		/// all true included, is accepted.
		/// </summary>
		private bool _whethergrowth; 
		private bool _whetherover; 
		private bool _whetherback; 
		private string _shopid; 
		/// <summary>
		/// Remark is a plain string carried with the row; null is stored as given.
		/// </summary>
		private string _remark; 

		public string ServiceID
		{
			get{ return _serviceid; }
			set{ _serviceid =value; }
		}

		public string OrderID
		{
			get{ return _orderid; }
			set{ _orderid =value; }
		}

		public int SerialNumber
		{
			get{ return _serialnumber; }
			set{ _serialnumber =value; }
		}

		public string OrderMan
		{
			get{ return _orderman; }
			set{ _orderman =value; }
		}

		public string ShootMan
		{
			get{ return _shootman; }
			set{ _shootman =value; }
		}

		public string ToiletMan
		{
			get{ return _toiletman; }
			set{ _toiletman =value; }
		}

		public string FlowMan
		{
			get{ return _flowman; }
			set{ _flowman =value; }
		}

		public DateTime ShootDate
		{
			get{ return _shootdate; }
			set{ _shootdate =value; }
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

		public decimal ShootShouldMoney
		{
			get{ return _shootshouldmoney; }
			set{ _shootshouldmoney =value; }
		}

		public decimal SecondConsumeMoney
		{
			get{ return _secondconsumemoney; }
			set{ _secondconsumemoney =value; }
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

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		#endregion
	}
}
