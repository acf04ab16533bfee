/*
 * Carries one row of a view that combines a pickup record with its order and customer, as a
 * serializable bag of nineteen read-write properties. The pickup fields come first, followed by
 * the customer and order fields. The class only stores values, so writing a property changes this
 * object alone, and nothing here writes back to any table.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 视图：单张取货实体类
	/// </summary>
	[Serializable]
	public class ViewSingleTake
	{
		public ViewSingleTake()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		private int _serialnumber;
		private string _takegoodtype;
		private string _givegoodman;
		private string _takegoodman;
		private DateTime _takedate;
		private decimal _takeshouldmoney;
		private string _remark;
		private string _customerid;
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _customerphone;
		private DateTime _bookingdate;
		private decimal _sumshouldmoney;
		private decimal _sumfactmoney;
		private string _orderman;
		private bool _whetherover;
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
		public string TakeGoodType
		{
			set{ _takegoodtype=value;}
			get{return _takegoodtype;}
		}
		public string GiveGoodMan
		{
			set{ _givegoodman=value;}
			get{return _givegoodman;}
		}
		public string TakeGoodMan
		{
			set{ _takegoodman=value;}
			get{return _takegoodman;}
		}
		public DateTime TakeDate
		{
			set{ _takedate=value;}
			get{return _takedate;}
		}
		/// <summary>
		/// TakeShouldMoney, SumShouldMoney and SumFactMoney are independent decimals and none is
		/// derived from another; an outstanding balance such as 5000 - 3200 = 1800 exists only if a
		/// caller computes it.
		/// </summary>
		public decimal TakeShouldMoney
		{
			set{ _takeshouldmoney=value;}
			get{return _takeshouldmoney;}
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
		public bool WhetherInsider
		{
			set{ _whetherinsider=value;}
			get{return _whetherinsider;}
		}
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
		public string CustomerPhone
		{
			set{ _customerphone=value;}
			get{return _customerphone;}
		}
		/// <summary>
		/// BookingDate and TakeDate both read DateTime.MinValue when they have not been filled.
		/// </summary>
		public DateTime BookingDate
		{
			set{ _bookingdate=value;}
			get{return _bookingdate;}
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
		/// <summary>
		/// WhetherOver is a plain bool that defaults to false, and it is not derived from the money
		/// sums.
		/// </summary>
		public bool WhetherOver
		{
			set{ _whetherover=value;}
			get{return _whetherover;}
		}
		#endregion Model

	}
}
