/*
 * Holds the header of one stock check for a shop as serializable get/set properties with no
 * checks.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class WareCheck
	{
		#region Model 商品资料盘点主表 成员

		private string _warecheckid; 
		private string _shopid; 
		private DateTime _warecheckdate; 
		/// <summary>
		/// DealMan, MakeBillMan and AuditMan are separate name strings; nothing here requires them
		/// to differ or to be set, and an unset WareCheckDate reads DateTime.MinValue.
		/// </summary>
		private string _dealman; 
		private string _makebillman; 
		private string _auditman; 
		private string _remark; 

		public string WareCheckID
		{
			get{ return _warecheckid; }
			set{ _warecheckid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public DateTime WareCheckDate
		{
			get{ return _warecheckdate; }
			set{ _warecheckdate =value; }
		}

		public string DealMan
		{
			get{ return _dealman; }
			set{ _dealman =value; }
		}

		public string MakeBillMan
		{
			get{ return _makebillman; }
			set{ _makebillman =value; }
		}

		public string AuditMan
		{
			get{ return _auditman; }
			set{ _auditman =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		#endregion
	}
}
