using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类WareOutBackDetail 。销售退货单明细
	/// </summary>
	[Serializable]
	public class WareOutBackDetail
	{
		public WareOutBackDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		private decimal _amount;
		private decimal _price;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 单号
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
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
		/// 数量
		/// </summary>
		public decimal Amount
		{
			set{ _amount=value;}
			get{return _amount;}
		}
		/// <summary>
		/// 单价
		/// </summary>
		public decimal Price
		{
			set{ _price=value;}
			get{return _price;}
		}
		#endregion Model

	}
}
