using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// InsiderIntegralConsumeWare 
	/// </summary>
	[Serializable]
	public class InsiderIntegralConsumeWare
	{
		#region Model
		/// <summary>
		/// One item line on an order; OrderID ties it to its parent record.
		/// </summary>
		private string _id;
		private string _orderid;
		private string _warename;
		private string _spec;
		private string _unit;
		/// <summary>
		/// Whole units only, unlike the stock detail classes, which keep a decimal amount.
		/// </summary>
		private int _amount;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 订单ID
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 物品名称
		/// </summary>
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		/// <summary>
		/// 规格
		/// </summary>
		public string Spec
		{
			set{ _spec=value;}
			get{return _spec;}
		}
		/// <summary>
		/// 单位
		/// </summary>
		public string Unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		/// <summary>
		/// 数量
		/// </summary>
		public int Amount
		{
			set{ _amount=value;}
			get{return _amount;}
		}
		#endregion Model

	}
}
