using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// WareIn 
	/// </summary>
	[Serializable]
	public class WareIn
	{
		#region Model
		/// <summary>
		/// Header of a stock-in slip; its item lines live in WareInDetail and point back through
		/// WareInID.
		/// </summary>
		private string _wareinid;
		private string _shopid;
		/// <summary>
		/// A value type, so an unset slip carries DateTime.MinValue rather than null.
		/// </summary>
		private DateTime _wareindate;
		private string _dealman;
		/// <summary>
		/// Holds the names of the handler, slip maker and auditor as plain strings, with no link to
		/// staff records.
		/// </summary>
		private string _makebillman;
		private string _auditman;
		private string _remark;
		/// <summary>
		/// 入库单ID
		/// </summary>
		public string WareInID
		{
			set{ _wareinid=value;}
			get{return _wareinid;}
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
		/// 入库日期
		/// </summary>
		public DateTime WareInDate
		{
			set{ _wareindate=value;}
			get{return _wareindate;}
		}
		/// <summary>
		/// 经手人
		/// </summary>
		public string DealMan
		{
			set{ _dealman=value;}
			get{return _dealman;}
		}
		/// <summary>
		/// 制单人
		/// </summary>
		public string MakeBillMan
		{
			set{ _makebillman=value;}
			get{return _makebillman;}
		}
		/// <summary>
		/// 审核人
		/// </summary>
		public string AuditMan
		{
			set{ _auditman=value;}
			get{return _auditman;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
