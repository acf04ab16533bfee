/*
 * Holds one album product as a serializable bag of twenty-five read-write properties, each a
 * direct pass-through to its field. It keeps a cost price, sell price and discount setting for the
 * album, plus a parallel set for added pages. It computes no price itself. The discount types are
 * free strings and the Inf fields are unparsed text.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:影楼内相册实体类
	/// </summary>
	[Serializable]
	public class WareAblum
	{
		public WareAblum()
		{}
		#region Model
		private string _id;
		private string _shopid;
		/// <summary>
		/// ID and AblumID are separate strings, and nothing here ties one to the other.
		/// </summary>
		private string _Ablumid;
		private string _Ablumname;
		private string _shortname;
		private string _Ablumsize;
		private string _Ablumtype;
		private string _Ablumheart;
		private int _inAblumcount;
		private int _Ablumpagecount;
		private string _Ablumtemplet;
		private decimal _costprice;
		private decimal _sellprice;
		private string _discounttype;
		private decimal _discountvalue;
		private decimal _addpagecostprice;
		private decimal _addpagesellprice;
		private string _addpagediscounttype;
		private decimal _addpagediscountvalue;
		private string _remark;
		private string _ablumsizeid;
		private string _inf2;
		private string _inf3;
		private string _inf4;
		private string _inf5;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string AblumID
		{
			set{ _Ablumid=value;}
			get{return _Ablumid;}
		}
		public string AblumName
		{
			set{ _Ablumname=value;}
			get{return _Ablumname;}
		}
		public string ShortName
		{
			set{ _shortname=value;}
			get{return _shortname;}
		}
		/// <summary>
		/// AblumSize holds text while AblumSizeID holds a separate identifier, and setting one does
		/// not update the other.
		/// </summary>
		public string AblumSize
		{
			set{ _Ablumsize=value;}
			get{return _Ablumsize;}
		}
		public string AblumType
		{
			set{ _Ablumtype=value;}
			get{return _Ablumtype;}
		}
		public string AblumHeart
		{
			set{ _Ablumheart=value;}
			get{return _Ablumheart;}
		}
		/// <summary>
		/// InAblumCount and AblumPageCount are independent ints, and nothing checks that the count
		/// fits the pages.
		/// </summary>
		public int InAblumCount
		{
			set{ _inAblumcount=value;}
			get{return _inAblumcount;}
		}
		public int AblumPageCount
		{
			set{ _Ablumpagecount=value;}
			get{return _Ablumpagecount;}
		}
		public string AblumTemplet
		{
			set{ _Ablumtemplet=value;}
			get{return _Ablumtemplet;}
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
		/// <summary>
		/// DiscountType and DiscountValue are stored side by side and never applied to SellPrice
		/// here, so the meaning of the type string is decided by callers.
		/// </summary>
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
		/// <summary>
		/// The AddPage prices and discount mirror the base set but are held separately, so changing
		/// SellPrice leaves AddPageSellPrice as it was.
		/// </summary>
		public decimal AddPageCostPrice
		{
			set{ _addpagecostprice=value;}
			get{return _addpagecostprice;}
		}
		public decimal AddPageSellPrice
		{
			set{ _addpagesellprice=value;}
			get{return _addpagesellprice;}
		}
		public string AddPageDiscountType
		{
			set{ _addpagediscounttype=value;}
			get{return _addpagediscounttype;}
		}
		public decimal AddPageDiscountValue
		{
			set{ _addpagediscountvalue=value;}
			get{return _addpagediscountvalue;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string AblumSizeID
		{
			set{ _ablumsizeid=value;}
			get{return _ablumsizeid;}
		}
		public string Inf2
		{
			set{ _inf2=value;}
			get{return _inf2;}
		}
		public string Inf3
		{
			set{ _inf3=value;}
			get{return _inf3;}
		}
		public string Inf4
		{
			set{ _inf4=value;}
			get{return _inf4;}
		}
		public string Inf5
		{
			set{ _inf5=value;}
			get{return _inf5;}
		}
		#endregion Model

	}
}
