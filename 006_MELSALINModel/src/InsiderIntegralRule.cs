/*
 * Holds one points rule as a serializable bag of four read-write properties, pairing a decimal
 * spending amount with an int points count; nothing here computes points from them.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:会员积分规则实体类
	/// </summary>
	[Serializable]
	public class InsiderIntegralRule
	{
		public InsiderIntegralRule()
		{}
		#region Model
		private string _id;
		private decimal _consumeovermoney;
		private int _integral;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public decimal ConsumeOverMoney
		{
			set{ _consumeovermoney=value;}
			get{return _consumeovermoney;}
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
