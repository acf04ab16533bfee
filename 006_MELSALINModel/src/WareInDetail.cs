using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// WareInDetail 
	/// </summary>
	[Serializable]
	public class WareInDetail
	{
		#region Model
		/// <summary>
		/// Mirror of WareOutDetail for stock in; keep both shapes in step when adding fields.
		/// </summary>
		private string _wareindetailid;
		private string _wareinid;
		private string _wareid;
		/// <summary>
		/// Item fields are copied at slip time, so changes to the item later do not reach existing
		/// lines.
		/// </summary>
		private string _warename;
		private string _spec;
		private string _unit;
		/// <summary>
		/// Decimal quantity, so part units are allowed.
		/// </summary>
		private decimal _amount;
		private string _shortname;
		/// <summary>
		/// 明细单ID
		/// </summary>
		public string WareInDetailID
		{
			set{ _wareindetailid=value;}
			get{return _wareindetailid;}
		}
		/// <summary>
		/// 入库单ID
		/// </summary>
		public string WareInID
		{
			set{ _wareinid=value;}
			get{return _wareinid;}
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
