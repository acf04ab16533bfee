/*
 * Holds one setting row of a shop id, a HeadshipType string and a decimal value as serializable
 * get/set properties with no validation; decimal keeps amounts in exact base-10 digits.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class DeductSetupMakeOrderAmount
	{
		#region Model 制作单总额提成设置表 成员

		private string _deductid; 
		private string _shopid; 
		private string _headshiptype; 
		private decimal _deductvalue; 

		public string DeductID
		{
			get{ return _deductid; }
			set{ _deductid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string HeadshipType
		{
			get{ return _headshiptype; }
			set{ _headshiptype =value; }
		}

		public decimal DeductValue
		{
			get{ return _deductvalue; }
			set{ _deductvalue =value; }
		}

		#endregion
	}
}
