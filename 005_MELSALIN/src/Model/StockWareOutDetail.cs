using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类StockWareOutDetail 。出库单明细
	/// </summary>
	[Serializable]
	public class StockWareOutDetail
	{
		public StockWareOutDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		private decimal _warecount;
		private decimal _price;
		private decimal _summoney;
		private string _useing;
		private string _remark;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 出库单ID
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 物品编号
		/// </summary>
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		/// <summary>
		/// 物品名称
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
		public decimal WareCount
		{
			set{ _warecount=value;}
			get{return _warecount;}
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
		/// 金额
		/// </summary>
		public decimal SumMoney
		{
			set{ _summoney=value;}
			get{return _summoney;}
		}
		/// <summary>
		/// 用途
		/// </summary>
		public string Useing
		{
			set{ _useing=value;}
			get{return _useing;}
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
