using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// WareOutDetail 
	/// </summary>
	[Serializable]
	public class WareOutDetail
	{
		#region Model
		/// <summary>
		/// Item line of a stock-out slip; WareOutID points to the slip header.
		/// </summary>
		private string _wareoutdetailid;
		private string _wareoutid;
		private string _wareid;
		/// <summary>
		/// Name, spec, unit and short code are copied onto the line, so later edits to the item
		/// itself do not reach slips already written.
		/// </summary>
		private string _warename;
		private string _spec;
		private string _unit;
		/// <summary>
		/// Decimal so fractional quantities can be stored.
		/// </summary>
		private decimal _amount;
		private string _shortname;
		/// <summary>
		/// 明细单ID
		/// </summary>
		public string WareOutDetailID
		{
			set{ _wareoutdetailid=value;}
			get{return _wareoutdetailid;}
		}
		/// <summary>
		/// 出库单ID
		/// </summary>
		public string WareOutID
		{
			set{ _wareoutid=value;}
			get{return _wareoutid;}
		}
		/// <summary>
		/// 物品ID
		/// </summary>
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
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
		public decimal Amount
		{
			set{ _amount=value;}
			get{return _amount;}
		}
		/// <summary>
		/// 简码
		/// </summary>
		public string ShortName
		{
			set{ _shortname=value;}
			get{return _shortname;}
		}
		#endregion Model

	}
}
