/*
 * Holds one SingleOrder record: order and customer identifiers, customer names and phone, a
 * BookingDate, seven decimal money fields, the OrderMan and two bool flags. Every property stores
 * and returns its field as given, so the money fields do not sum or balance each other here. A
 * caller that changes one total has to update any related totals itself.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SingleOrder:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SingleOrder
	{
		public SingleOrder()
		{}
		#region Model
		private string _orderid;
		private string _shopid;
		private string _customerid;
		/// <summary>
		/// WhetherInsider starts false, and CustomerID is not checked against this flag.
		/// </summary>
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _customerphone;
		private DateTime _bookingdate;
		/// <summary>
		/// SumShouldMoney, SumFactMoney, BookShouldMoney, SumFreeMoney, SumCostPrice, ThisFreeMoney
		/// and ThisCostMoney are independent decimals starting at 0. For example, setting
		/// SumShouldMoney to 1000 and SumFreeMoney to 100 leaves SumFactMoney at 0, not 900.
		/// </summary>
		private decimal _sumshouldmoney;
		private decimal _sumfactmoney;
		private decimal _bookshouldmoney;
		private decimal _sumfreemoney;
		private decimal _sumcostprice;
		private decimal _thisfreemoney;
		private decimal _thiscostmoney;
		private string _orderman;
		/// <summary>
		/// WhetherOver starts false and is not tied to any money field.
		/// </summary>
		private bool _whetherover;
		private string _remark;
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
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
		public decimal BookShouldMoney
		{
			set{ _bookshouldmoney=value;}
			get{return _bookshouldmoney;}
		}
		public decimal SumFreeMoney
		{
			set{ _sumfreemoney=value;}
			get{return _sumfreemoney;}
		}
		public decimal SumCostPrice
		{
			set{ _sumcostprice=value;}
			get{return _sumcostprice;}
		}
		public decimal ThisFreeMoney
		{
			set{ _thisfreemoney=value;}
			get{return _thisfreemoney;}
		}
		public decimal ThisCostMoney
		{
			set{ _thiscostmoney=value;}
			get{return _thiscostmoney;}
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
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
