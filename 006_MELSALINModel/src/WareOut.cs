/*
 * Records the header of one stock-out for a shop. It has an ID, a date, three people fields and a
 * remark, as seven serializable properties with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class WareOut
	{
		private string _wareoutid;
        public string WareOutID
        {
            set{ _wareoutid=value;}
            get{return _wareoutid;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		/// <summary>
		/// WareOutDate is not set automatically and stays at default(DateTime) until assigned.
		/// </summary>
		private DateTime _wareoutdate;
        public DateTime WareOutDate
        {
            set{ _wareoutdate=value;}
            get{return _wareoutdate;}
        }
		/// <summary>
		/// DealMan, MakeBillMan and AuditMan are separate strings. Nothing requires them to differ
		/// or to be filled in before AuditMan is set.
		/// </summary>
		private string _dealman;
        public string DealMan
        {
            set{ _dealman=value;}
            get{return _dealman;}
        }
		private string _makebillman;
        public string MakeBillMan
        {
            set{ _makebillman=value;}
            get{return _makebillman;}
        }
		private string _auditman;
        public string AuditMan
        {
            set{ _auditman=value;}
            get{return _auditman;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
	}
}
