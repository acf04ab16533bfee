/*
 * Holds one order line as a serializable bag of ten read-write properties, linked to an order
 * through OrderID; every accessor only stores or returns its field.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:单张商品的订单明细实体类
	/// </summary>
	[Serializable]
	public class SingleOrderDetail
	{
		public SingleOrderDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _warename;
		private string _warespec;
		private decimal _wareprice;
		private decimal _costprice;
		private string _wareid;
		private int _wareamount;
		private int _finishamount;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		public string WareSpec
		{
			set{ _warespec=value;}
			get{return _warespec;}
		}
		/// <summary>
		/// WarePrice and CostPrice are separate decimals and no margin is derived here; a margin
		/// such as 30 - 18 = 12 exists only if a caller computes it.
		/// </summary>
		public decimal WarePrice
		{
			set{ _wareprice=value;}
			get{return _wareprice;}
		}
		public decimal CostPrice
		{
			set{ _costprice=value;}
			get{return _costprice;}
		}
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		public int WareAmount
		{
			set{ _wareamount=value;}
			get{return _wareamount;}
		}
		/// <summary>
		/// FinishAmount is not bounded by WareAmount, and both ints accept any value.
		/// </summary>
		public int FinishAmount
		{
			set{ _finishamount=value;}
			get{return _finishamount;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
