using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// FinanceMoneyInType 
	/// </summary>
	[Serializable]
	public class FinanceMoneyInType
	{
		#region Model
		/// <summary>
		/// Shop-scoped list of income categories; each branch names its own.
		/// </summary>
		private string _typeid;
		private string _shopid;
		private string _moneyintype;
		/// <summary>
		/// 类型ID
		/// </summary>
		public string TypeID
		{
			set{ _typeid=value;}
			get{return _typeid;}
		}
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// 类型名称
		/// </summary>
		public string MoneyInType
		{
			set{ _moneyintype=value;}
			get{return _moneyintype;}
		}
		#endregion Model

	}
}
