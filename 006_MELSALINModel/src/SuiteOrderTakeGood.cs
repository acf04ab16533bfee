/*
 * Holds one pickup record for an order as a serializable bag of fifteen read-write properties,
 * each a plain pass-through to its field. The five Man fields are free strings kept independently
 * of one another, and TakeShouldMoney is a decimal. Nothing here checks or totals any value.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:套系订单取货实体类
	/// </summary>
	[Serializable]
	public class SuiteOrderTakeGood
	{
		public SuiteOrderTakeGood()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		private int _serialnumber;
		private string _takegoodtype;
		private string _designman;
		private string _artman;
		private string _qualityman;
		private string _matchgoodman;
		private string _takegoodman;
		private DateTime _takedate;
		private decimal _takeshouldmoney;
		private string _inf1;
		private string _inf2;
		private string _inf3;
		private string _remark;
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// SerialNumber is a plain int that reads 0 when unset; nothing here assigns it or checks
		/// that it is unique within an order.
		/// </summary>
		public int SerialNumber
		{
			set{ _serialnumber=value;}
			get{return _serialnumber;}
		}
		/// <summary>
		/// TakeGoodType is free text, so any category string is stored without being checked
		/// against a list.
		/// </summary>
		public string TakeGoodType
		{
			set{ _takegoodtype=value;}
			get{return _takegoodtype;}
		}
		public string DesignMan
		{
			set{ _designman=value;}
			get{return _designman;}
		}
		public string ArtMan
		{
			set{ _artman=value;}
			get{return _artman;}
		}
		public string QualityMan
		{
			set{ _qualityman=value;}
			get{return _qualityman;}
		}
		public string MatchGoodMan
		{
			set{ _matchgoodman=value;}
			get{return _matchgoodman;}
		}
		public string TakeGoodMan
		{
			set{ _takegoodman=value;}
			get{return _takegoodman;}
		}
		/// <summary>
		/// TakeDate reads DateTime.MinValue when it has not been set.
		/// </summary>
		public DateTime TakeDate
		{
			set{ _takedate=value;}
			get{return _takedate;}
		}
		public decimal TakeShouldMoney
		{
			set{ _takeshouldmoney=value;}
			get{return _takeshouldmoney;}
		}
		public string Inf1
		{
			set{ _inf1=value;}
			get{return _inf1;}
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
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
