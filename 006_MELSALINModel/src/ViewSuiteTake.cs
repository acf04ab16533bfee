/*
 * Holds one take row together with its order's data. It carries the service and order IDs, a
 * serial number, the take type, the names of the design, art, quality, matching and taking staff,
 * and the take date and amount due. It also carries the order's customer, suite, money totals,
 * order taker, status flags and shop ID. Every property just stores and returns its own field, so
 * no value is read from or written back to a SuiteOrder.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// ViewSuiteTake 
	/// </summary>
	[Serializable]
	public class ViewSuiteTake
	{
		#region Model
		private string _serviceid;
		private string _orderid;
		/// <summary>
		/// SerialNumber is an int with no uniqueness or ordering rule in this class. An unset row
		/// reads 0.
		/// </summary>
		private int _serialnumber;
		/// <summary>
		/// TakeGoodType here is a string property, while TakeGoodType is also a class in this
		/// namespace. Inside this class, the simple name refers to the property, because member
		/// lookup comes before namespace types.
		/// </summary>
		private string _takegoodtype;
		/// <summary>
		/// The five staff fields are plain strings, each null until set, and any of them may be
		/// left empty.
		/// </summary>
		private string _designman;
		private string _artman;
		private string _qualityman;
		private string _matchgoodman;
		private string _takegoodman;
		private DateTime _takedate;
		/// <summary>
		/// TakeShouldMoney is separate from the order totals SumShouldMoney, SumFactMoney and
		/// SumBackMoney. None of them is derived from another, and all read 0 until set.
		/// </summary>
		private decimal _takeshouldmoney;
		private string _remark;
		private string _customerid;
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _suitename;
		private DateTime _bookingdate;
		private decimal _suitemoney;
		private decimal _sumshouldmoney;
		private decimal _sumfactmoney;
		private decimal _sumbackmoney;
		private string _orderman;
		private bool _whethergrowth;
		/// <summary>
		/// WhetherGrowth, WhetherOver and WhetherBack start false and are not updated when the
		/// money fields change.
		/// </summary>
		private bool _whetherover;
		private bool _whetherback;
		private string _shopid;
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
		public string DesignMan
		{
			set{ _designman=value;}
			get{return _designman;}
		}
		public string ArtMan
		{
			set{ _artman=value;}
			get{return _artman;}
		}
		public string QualityMan
		{
			set{ _qualityman=value;}
			get{return _qualityman;}
		}
		public string MatchGoodMan
		{
			set{ _matchgoodman=value;}
			get{return _matchgoodman;}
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
		public decimal SumBackMoney
		{
			set{ _sumbackmoney=value;}
			get{return _sumbackmoney;}
		}
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		public bool WhetherGrowth
		{
			set{ _whethergrowth=value;}
			get{return _whethergrowth;}
		}
		public bool WhetherOver
		{
			set{ _whetherover=value;}
			get{return _whetherover;}
		}
		public bool WhetherBack
		{
			set{ _whetherback=value;}
			get{return _whetherback;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		#endregion Model

	}
}
