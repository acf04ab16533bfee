/*
 * Records one use of points against an order for a member, as serializable get/set properties with
 * no logic; the points figure is an int, so it cannot carry fractions.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class InsiderIntegralConsume
	{
		#region Model 会员资料_积分抵用金额表 成员

		private string _orderid; 
		private string _insiderid; 
		private string _shopid; 
		private DateTime _consumedate; 
		/// <summary>
		/// ConsumeIntegral accepts any int, zero and negatives included; nothing here checks it
		/// against a member's balance.
		/// </summary>
		private int _consumeintegral; 
		private string _dealman; 
		private string _remark; 
		private string _inf1; 

		public string OrderID
		{
			get{ return _orderid; }
			set{ _orderid =value; }
		}

		public string InsiderID
		{
			get{ return _insiderid; }
			set{ _insiderid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public DateTime ConsumeDate
		{
			get{ return _consumedate; }
			set{ _consumedate =value; }
		}

		public int ConsumeIntegral
		{
			get{ return _consumeintegral; }
			set{ _consumeintegral =value; }
		}

		public string DealMan
		{
			get{ return _dealman; }
			set{ _dealman =value; }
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

		#endregion
	}
}
