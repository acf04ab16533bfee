using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类Ware 。商品
	/// </summary>
	[Serializable]
	public class Ware
	{
		public Ware()
		{}
		#region Model
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		private string _catalogid;
		private decimal _price;
		private decimal _stockcount;
		private string _remark;
		/// <summary>
		/// 商品编号
		/// </summary>
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		/// <summary>
		/// 商品名称
		/// </summary>
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		/// <summary>
		/// 单位
		/// </summary>
		public string Unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		/// <summary>
		/// 牌号
		/// </summary>
		public string Material
		{
			set{ _material=value;}
			get{return _material;}
		}
		/// <summary>
		/// 规格
		/// </summary>
		public string Spec
		{
			set{ _spec=value;}
			get{return _spec;}
		}
		/// <summary>
		/// 类别编号
		/// </summary>
		public string CatalogID
		{
			set{ _catalogid=value;}
			get{return _catalogid;}
		}
		/// <summary>
		/// 单价
		/// </summary>
		public decimal Price
		{
			set{ _price=value;}
			get{return _price;}
		}
		/// <summary>
		/// 数量
		/// </summary>
		public decimal StockCount
		{
			set{ _stockcount=value;}
			get{return _stockcount;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
