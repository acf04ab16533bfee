/*
 * Holds the header of one pickup event for an order as serializable get/set properties;
 * SingleOrderTakeGoodDetail objects relate to it only by carrying the same ServiceID string, with
 * no object reference either way.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SingleOrderTakeGood
	{
		#region Model 单张订单取货主表 成员

		private string _serviceid; 
		private string _orderid; 
		/// <summary>
		/// SerialNumber is a plain int defaulting to 0; nothing here assigns it or checks its
		/// sequence within an order.
		/// </summary>
		private int _serialnumber; 
		private string _takegoodtype; 
		private string _givegoodman; 
		private string _takegoodman; 
		private DateTime _takedate; 
		/// <summary>
		/// TakeShouldMoney is a decimal for exact currency digits; it is stored, not derived from
		/// any detail rows.
		/// </summary>
		private decimal _takeshouldmoney; 
		private string _remark; 
		private string _inf1; 
		private string _inf2; 

		public string ServiceID
		{
			get{ return _serviceid; }
			set{ _serviceid =value; }
		}

		public string OrderID
		{
			get{ return _orderid; }
			set{ _orderid =value; }
		}

		public int SerialNumber
		{
			get{ return _serialnumber; }
			set{ _serialnumber =value; }
		}

		public string TakeGoodType
		{
			get{ return _takegoodtype; }
			set{ _takegoodtype =value; }
		}

		public string GiveGoodMan
		{
			get{ return _givegoodman; }
			set{ _givegoodman =value; }
		}

		public string TakeGoodMan
		{
			get{ return _takegoodman; }
			set{ _takegoodman =value; }
		}

		public DateTime TakeDate
		{
			get{ return _takedate; }
			set{ _takedate =value; }
		}

		public decimal TakeShouldMoney
		{
			get{ return _takeshouldmoney; }
			set{ _takeshouldmoney =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		public string Inf1
		{
			get{ return _inf1; }
			set{ _inf1 =value; }
		}

		public string Inf2
		{
			get{ return _inf2; }
			set{ _inf2 =value; }
		}

		#endregion
	}
}
