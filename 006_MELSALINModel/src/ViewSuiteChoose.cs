/*
 * Carries one row of a view combining a photo-selection record with its order, customer and suite,
 * as a serializable bag of twenty read-write properties. The class only stores and returns values,
 * so editing an instance changes nothing elsewhere. Unset fields read as null, 0, false or
 * DateTime.MinValue.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 视图：套系选片实体类
	/// </summary>
	[Serializable]
	public class ViewSuiteChoose
	{
		public ViewSuiteChoose()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		private int _serialnumber;
		private decimal _chooseshouldmoney;
		private string _chooseman;
		private DateTime _choosedate;
		private string _remark;
		private string _shopid;
		private string _customerid;
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _suitename;
		private DateTime _bookingdate;
		private decimal _suitemoney;
		private decimal _sumshouldmoney;
		private decimal _sumfactmoney;
		private string _orderman;
		private bool _whetherover;
		private bool _whethergrowth;
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public int SerialNumber
		{
			set{ _serialnumber=value;}
			get{return _serialnumber;}
		}
		/// <summary>
		/// ChooseShouldMoney is kept apart from SuiteMoney and the two order sums, and no total
		/// such as SuiteMoney + ChooseShouldMoney is formed here.
		/// </summary>
		public decimal ChooseShouldMoney
		{
			set{ _chooseshouldmoney=value;}
			get{return _chooseshouldmoney;}
		}
		public string ChooseMan
		{
			set{ _chooseman=value;}
			get{return _chooseman;}
		}
		public DateTime ChooseDate
		{
			set{ _choosedate=value;}
			get{return _choosedate;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string CustomerID
		{
			set{ _customerid=value;}
			get{return _customerid;}
		}
		public bool WhetherInsider
		{
			set{ _whetherinsider=value;}
			get{return _whetherinsider;}
		}
		/// <summary>
		/// CustomerName1 and CustomerName2 are separate strings, and either may be null when it has
		/// not been set.
		/// </summary>
		public string CustomerName1
		{
			set{ _customername1=value;}
			get{return _customername1;}
		}
		public string CustomerName2
		{
			set{ _customername2=value;}
			get{return _customername2;}
		}
		public string SuiteName
		{
			set{ _suitename=value;}
			get{return _suitename;}
		}
		public DateTime BookingDate
		{
			set{ _bookingdate=value;}
			get{return _bookingdate;}
		}
		/// <summary>
		/// SuiteMoney, SumShouldMoney and SumFactMoney are independent decimals, with no check that
		/// the fact sum stays within the should sum.
		/// </summary>
		public decimal SuiteMoney
		{
			set{ _suitemoney=value;}
			get{return _suitemoney;}
		}
		public decimal SumShouldMoney
		{
			set{ _sumshouldmoney=value;}
			get{return _sumshouldmoney;}
		}
		public decimal SumFactMoney
		{
			set{ _sumfactmoney=value;}
			get{return _sumfactmoney;}
		}
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		public bool WhetherOver
		{
			set{ _whetherover=value;}
			get{return _whetherover;}
		}
		/// <summary>
		/// WhetherGrowth and WhetherOver are independent bools, both false by default, so any
		/// combination can be stored.
		/// </summary>
		public bool WhetherGrowth
		{
			set{ _whethergrowth=value;}
			get{return _whethergrowth;}
		}
		#endregion Model

	}
}
