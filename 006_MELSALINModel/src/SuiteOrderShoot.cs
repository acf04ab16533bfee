/*
 * Holds one shooting record of a suite order as serializable get/set properties: OrderID and
 * ServiceID are plain strings, counts are ints, staff are names held as strings and money is
 * decimal. Nothing is computed, so every total and date must be supplied by the caller.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SuiteOrderShoot
	{
		#region Model 套系订单_摄影 成员

		private string _serviceid; 
		private string _orderid; 
		private int _serialnumber; 
		private int _photoamount; 
		private int _dressamount; 
		private string _flowman; 
		private string _shootman; 
		private string _toiletman; 
		private DateTime _shootdate; 
		/// <summary>
		/// ShootShouldMoney, ThisFreeMoney and ThisCostMoney are three separate stored decimals;
		/// setting ShootShouldMoney to 1000 and ThisFreeMoney to 200 leaves ThisCostMoney at
		/// whatever it held, 0 on a new instance.
		/// </summary>
		private decimal _shootshouldmoney; 
		private decimal _thisfreemoney; 
		private decimal _thiscostmoney; 
		/// <summary>
		/// Inf3 and Inf4 are spare strings declared ahead of Remark, Inf1 and Inf2; their meaning
		/// is not fixed here.
		/// </summary>
		private string _inf3; 
		private string _inf4; 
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

		public int PhotoAmount
		{
			get{ return _photoamount; }
			set{ _photoamount =value; }
		}

		public int DressAmount
		{
			get{ return _dressamount; }
			set{ _dressamount =value; }
		}

		public string FlowMan
		{
			get{ return _flowman; }
			set{ _flowman =value; }
		}

		public string ShootMan
		{
			get{ return _shootman; }
			set{ _shootman =value; }
		}

		public string ToiletMan
		{
			get{ return _toiletman; }
			set{ _toiletman =value; }
		}

		public DateTime ShootDate
		{
			get{ return _shootdate; }
			set{ _shootdate =value; }
		}

		public decimal ShootShouldMoney
		{
			get{ return _shootshouldmoney; }
			set{ _shootshouldmoney =value; }
		}

		public decimal ThisFreeMoney
		{
			get{ return _thisfreemoney; }
			set{ _thisfreemoney =value; }
		}

		public decimal ThisCostMoney
		{
			get{ return _thiscostmoney; }
			set{ _thiscostmoney =value; }
		}

		public string Inf3
		{
			get{ return _inf3; }
			set{ _inf3 =value; }
		}

		public string Inf4
		{
			get{ return _inf4; }
			set{ _inf4 =value; }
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
