using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类StockCheckDetail 。库存盘点明细
	/// </summary>
	[Serializable]
	public class StockCheckDetail
	{
		public StockCheckDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		private decimal _checkcount;
		private decimal _stockcount;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 盘点单ID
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
		/// 盘点数量
		/// </summary>
		public decimal CheckCount
		{
			set{ _checkcount=value;}
			get{return _checkcount;}
		}
		/// <summary>
		/// 盘点前库存数量
		/// </summary>
		public decimal StockCount
		{
			set{ _stockcount=value;}
			get{return _stockcount;}
		}
		#endregion Model

	}
}
