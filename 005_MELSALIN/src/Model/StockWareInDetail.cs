using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类StockWareInDetail 。入库单明细
	/// </summary>
	[Serializable]
	public class StockWareInDetail
	{
		public StockWareInDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _equipment;
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		private decimal _sumcount;
		private decimal _everycount;
		private decimal _everyweight;
		private decimal _everyprice;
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
		/// 入库单ID
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 设备
		/// </summary>
		public string Equipment
		{
			set{ _equipment=value;}
			get{return _equipment;}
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
		/// 总数量
		/// </summary>
		public decimal SumCount
		{
			set{ _sumcount=value;}
			get{return _sumcount;}
		}
		/// <summary>
		/// 每件数量
		/// </summary>
		public decimal EveryCount
		{
			set{ _everycount=value;}
			get{return _everycount;}
		}
		/// <summary>
		/// 每件重量
		/// </summary>
		public decimal EveryWeight
		{
			set{ _everyweight=value;}
			get{return _everyweight;}
		}
		/// <summary>
		/// 单价
		/// </summary>
		public decimal EveryPrice
		{
			set{ _everyprice=value;}
			get{return _everyprice;}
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
