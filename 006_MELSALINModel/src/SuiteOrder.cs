/*
 * Carries one suite order of a shop. It holds the customer by ID with an insider flag, two names
 * and a phone, the suite and its album counts, the booking date, several decimal money totals, the
 * order taker, three status flags, a booking mode and a remark. The properties only store and
 * return values, and no total is computed from another here, so callers must keep the amounts
 * consistent with each other.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrder 
	/// </summary>
	[Serializable]
	public class SuiteOrder
	{
		#region Model
		private string _orderid;
		private string _shopid;
		private string _customerid;
		private bool _whetherinsider;
		private string _customername1;
		private string _customername2;
		private string _customerphone;
		private string _suitename;
		/// <summary>
		/// AlbumAmount, InAlbumPhotoAmount and InAlbumPlateAmount are strings, not numbers. They
		/// accept any text, and any arithmetic on them needs a parse first.
		/// </summary>
		private string _albumamount;
		private string _inalbumphotoamount;
		private string _inalbumplateamount;
		/// <summary>
		/// Reads as the default DateTime when it has not been set, so an unset booking date is not
		/// null.
		/// </summary>
		private DateTime _bookingdate;
		/// <summary>
		/// The money fields are decimals, which keep amounts exact. Each reads 0 until set, and
		/// none is checked for sign.
		/// </summary>
		private decimal _suitemoney;
		private decimal _secondconsumemoney;
		/// <summary>
		/// SumFactMoney, SumBackMoney and SumShouldMoney are stored independently. For example, an
		/// order set with SumShouldMoney 1000, SumFactMoney 600 and SumBackMoney 0 keeps exactly
		/// those three numbers, and no balance such as 400 is derived or stored here.
		/// </summary>
		private decimal _sumfactmoney;
		private decimal _sumbackmoney;
		private decimal _bookshouldmoney;
		private decimal _sumfreemoney;
		private decimal _sumcostprice;
		/// <summary>
		/// ThisFreeMoney and ThisCostMoney are separate values from SumFreeMoney and SumCostPrice,
		/// and setting one does not change the other.
		/// </summary>
		private decimal _thisfreemoney;
		private decimal _thiscostmoney;
		private string _orderman;
		/// <summary>
		/// WhetherOver, WhetherBack and WhetherGrowth all start false and are not tied to the money
		/// fields. For example, WhetherBack stays false even after SumBackMoney is set.
		/// </summary>
		private bool _whetherover;
		private bool _whetherback;
		private bool _whethergrowth;
		/// <summary>
		/// BookMode is free text, and this class defines no set of allowed values for it.
		/// </summary>
		private string _bookmode;
		private string _remark;
		private decimal _sumshouldmoney;
		/// <summary>
		/// 订单ID
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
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
		/// 客户姓名1
		/// </summary>
		public string CustomerName1
		{
			set{ _customername1=value;}
			get{return _customername1;}
		}
		/// <summary>
		/// 客户姓名2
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
		/// 像册数量
		/// </summary>
		public string AlbumAmount
		{
			set{ _albumamount=value;}
			get{return _albumamount;}
		}
		/// <summary>
		/// 内定位像张数
		/// </summary>
		public string InAlbumPhotoAmount
		{
			set{ _inalbumphotoamount=value;}
			get{return _inalbumphotoamount;}
		}
		/// <summary>
		/// 内定位像版数
		/// </summary>
		public string InAlbumPlateAmount
		{
			set{ _inalbumplateamount=value;}
			get{return _inalbumplateamount;}
		}
		/// <summary>
		/// 预约日期
		/// </summary>
		public DateTime BookingDate
		{
			set{ _bookingdate=value;}
			get{return _bookingdate;}
		}
		/// <summary>
		/// 标准金额
		/// </summary>
		public decimal SuiteMoney
		{
			set{ _suitemoney=value;}
			get{return _suitemoney;}
		}
		/// <summary>
		/// 二次消费金额
		/// </summary>
		public decimal SecondConsumeMoney
		{
			set{ _secondconsumemoney=value;}
			get{return _secondconsumemoney;}
		}
		/// <summary>
		/// 实收
		/// </summary>
		public decimal SumFactMoney
		{
			set{ _sumfactmoney=value;}
			get{return _sumfactmoney;}
		}
		/// <summary>
		/// 已退款
		/// </summary>
		public decimal SumBackMoney
		{
			set{ _sumbackmoney=value;}
			get{return _sumbackmoney;}
		}
		/// <summary>
		/// 预定应收
		/// </summary>
		public decimal BookShouldMoney
		{
			set{ _bookshouldmoney=value;}
			get{return _bookshouldmoney;}
		}
		/// <summary>
		/// 总免单金额
		/// </summary>
		public decimal SumFreeMoney
		{
			set{ _sumfreemoney=value;}
			get{return _sumfreemoney;}
		}
		/// <summary>
		/// 总成本价
		/// </summary>
		public decimal SumCostPrice
		{
			set{ _sumcostprice=value;}
			get{return _sumcostprice;}
		}
		/// <summary>
		/// 订单录入人
		/// </summary>
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		/// <summary>
		/// 是否生成营业额记录
		/// </summary>
		public bool WhetherGrowth
		{
			set{ _whethergrowth=value;}
			get{return _whethergrowth;}
		}
		/// <summary>
		/// 是否已经完结
		/// </summary>
		public bool WhetherOver
		{
			set{ _whetherover=value;}
			get{return _whetherover;}
		}
		/// <summary>
		/// 是否已经退款完毕
		/// </summary>
		public bool WhetherBack
		{
			set{ _whetherback=value;}
			get{return _whetherback;}
		}
		/// <summary>
		/// 预订模式
		/// </summary>
		public string BookMode
		{
			set{ _bookmode=value;}
			get{return _bookmode;}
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
		/// 总应收
		/// </summary>
		public decimal SumShouldMoney
		{
			set{ _sumshouldmoney=value;}
			get{return _sumshouldmoney;}
		}
		/// <summary>
		/// 本次免单金额
		/// </summary>
		public decimal ThisFreeMoney
		{
			set{ _thisfreemoney=value;}
			get{return _thisfreemoney;}
		}
		/// <summary>
		/// 本次成本价
		/// </summary>
		public decimal ThisCostMoney
		{
			set{ _thiscostmoney=value;}
			get{return _thiscostmoney;}
		}
		#endregion Model

	}
}
