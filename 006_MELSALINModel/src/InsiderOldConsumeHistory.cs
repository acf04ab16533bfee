/*
 * Holds one past consumption entry for an insider. It carries the order's ID, type, status and
 * date, the shop by both ID and name, the order taker, a total amount, an Integral count and a
 * remark.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// InsiderOldConsumeHistory 
	/// </summary>
	[Serializable]
	public class InsiderOldConsumeHistory
	{
		#region Model
		private string _id;
		private string _insiderid;
		private string _orderid;
		private string _ordertype;
		private string _orderstatus;
		/// <summary>
		/// OrderDate is a string, not a DateTime, so this class does no date parsing or ordering.
		/// Callers must parse it before comparing dates.
		/// </summary>
		private string _orderdate;
		private string _shopid;
		/// <summary>
		/// ShopName is stored alongside ShopID, so the name travels with the row as whatever text
		/// was set.
		/// </summary>
		private string _shopname;
		private string _orderman;
		/// <summary>
		/// SumConsumeMoney is a decimal and Integral is an int. Both read 0 until set, and neither
		/// is checked for sign.
		/// </summary>
		private decimal _sumconsumemoney;
		private int _integral;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string InsiderID
		{
			set{ _insiderid=value;}
			get{return _insiderid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public string OrderType
		{
			set{ _ordertype=value;}
			get{return _ordertype;}
		}
		public string OrderStatus
		{
			set{ _orderstatus=value;}
			get{return _orderstatus;}
		}
		public string OrderDate
		{
			set{ _orderdate=value;}
			get{return _orderdate;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string ShopName
		{
			set{ _shopname=value;}
			get{return _shopname;}
		}
		public string OrderMan
		{
			set{ _orderman=value;}
			get{return _orderman;}
		}
		public decimal SumConsumeMoney
		{
			set{ _sumconsumemoney=value;}
			get{return _sumconsumemoney;}
		}
		public int Integral
		{
			set{ _integral=value;}
			get{return _integral;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
