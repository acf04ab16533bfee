/*
 * Holds one Suite record with identifiers, names, three int counts, cost and sell prices, a
 * discount pair and a freeze flag. Each property is a direct get/set over its own field.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Suite:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class Suite
	{
		public Suite()
		{}
		#region Model
		private string _suiteid;
		private string _shopid;
		private string _suitetypeid;
		private string _suitename;
		private string _shortname;
		/// <summary>
		/// AlbumAmount, InAlbumPhotoAmount and InAlbumPlateAmount are independent ints that start
		/// at 0.
		/// </summary>
		private int _albumamount;
		private int _inalbumphotoamount;
		private int _inalbumplateamount;
		/// <summary>
		/// CostPrice and SellPrice are separate decimals, so no margin is computed and a SellPrice
		/// below CostPrice is not rejected.
		/// </summary>
		private decimal _costprice;
		private decimal _sellprice;
		/// <summary>
		/// DiscountType is a free string and DiscountValue a decimal, and this class does not apply
		/// the discount. A SellPrice of 500 with a DiscountValue of 10 still reads 500.
		/// </summary>
		private string _discounttype;
		private decimal _discountvalue;
		/// <summary>
		/// WhetherFreeze starts false and is only a stored flag; nothing here blocks use when it is
		/// true.
		/// </summary>
		private bool _whetherfreeze;
		private string _remark;
		private string _inf1;
		public string SuiteID
		{
			set{ _suiteid=value;}
			get{return _suiteid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string SuiteTypeID
		{
			set{ _suitetypeid=value;}
			get{return _suitetypeid;}
		}
		public string SuiteName
		{
			set{ _suitename=value;}
			get{return _suitename;}
		}
		public string ShortName
		{
			set{ _shortname=value;}
			get{return _shortname;}
		}
		public int AlbumAmount
		{
			set{ _albumamount=value;}
			get{return _albumamount;}
		}
		public int InAlbumPhotoAmount
		{
			set{ _inalbumphotoamount=value;}
			get{return _inalbumphotoamount;}
		}
		public int InAlbumPlateAmount
		{
			set{ _inalbumplateamount=value;}
			get{return _inalbumplateamount;}
		}
		public decimal CostPrice
		{
			set{ _costprice=value;}
			get{return _costprice;}
		}
		public decimal SellPrice
		{
			set{ _sellprice=value;}
			get{return _sellprice;}
		}
		public string DiscountType
		{
			set{ _discounttype=value;}
			get{return _discounttype;}
		}
		public decimal DiscountValue
		{
			set{ _discountvalue=value;}
			get{return _discountvalue;}
		}
		public bool WhetherFreeze
		{
			set{ _whetherfreeze=value;}
			get{return _whetherfreeze;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string Inf1
		{
			set{ _inf1=value;}
			get{return _inf1;}
		}
		#endregion Model

	}
}
