/*
 * Holds one commission-rule row as a serializable set of six read-write properties, each a plain
 * pass-through to its private field with no checks; a new instance holds null strings and zero
 * decimals until a caller fills it.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:推广员提成比例设置[单笔订单金额满足区间提成规则]实体类
	/// </summary>
	[Serializable]
	public class DeductSetupSingleOrder
	{
		public DeductSetupSingleOrder()
		{}
		#region Model
		private string _deductid;
		private string _shopid;
		private decimal _mintask;
		private decimal _maxtask;
		private string _deducttype;
		private decimal _deductvalue;
		public string DeductID
		{
			set{ _deductid=value;}
			get{return _deductid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// MinTask and MaxTask are stored independently, and nothing here keeps MinTask at or below
		/// MaxTask.
		/// </summary>
		public decimal MinTask
		{
			set{ _mintask=value;}
			get{return _mintask;}
		}
		public decimal MaxTask
		{
			set{ _maxtask=value;}
			get{return _maxtask;}
		}
		public string DeductType
		{
			set{ _deducttype=value;}
			get{return _deducttype;}
		}
		public decimal DeductValue
		{
			set{ _deductvalue=value;}
			get{return _deductvalue;}
		}
		#endregion Model

	}
}
