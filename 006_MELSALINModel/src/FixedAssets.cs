/*
 * Describes one fixed-asset purchase for a shop as eleven get/set properties over private fields.
 * These include the item name, a quantity, a date, a price, a place, a remark and three spare text
 * slots. Nothing is computed: strings start null, the quantity and price start at zero, and
 * PayDate starts at default(DateTime).
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class FixedAssets
	{
		private string _id;
        /// <summary>
        /// ID
        /// </summary>
        public string ID
        {
            set{ _id=value;}
            get{return _id;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		/// <summary>
		/// WareCount is a decimal, so fractional quantities such as 2.5 are kept exactly rather
		/// than rounded.
		/// </summary>
		private decimal _warecount;
        public decimal WareCount
        {
            set{ _warecount=value;}
            get{return _warecount;}
        }
		private DateTime _paydate;
        public DateTime PayDate
        {
            set{ _paydate=value;}
            get{return _paydate;}
        }
		/// <summary>
		/// No total is computed from PayPrice and WareCount here. Any amount that combines them
		/// must be calculated by the caller.
		/// </summary>
		private decimal _payprice;
        public decimal PayPrice
        {
            set{ _payprice=value;}
            get{return _payprice;}
        }
		private string _payaddress;
        public string PayAddress
        {
            set{ _payaddress=value;}
            get{return _payaddress;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
		/// <summary>
		/// Inf1 to Inf3 are untyped spare strings. Their meaning is set only by the code that reads
		/// and writes them.
		/// </summary>
		private string _inf1;
        public string Inf1
        {
            set{ _inf1=value;}
            get{return _inf1;}
        }
		private string _inf2;
        public string Inf2
        {
            set{ _inf2=value;}
            get{return _inf2;}
        }
		private string _inf3;
        public string Inf3
        {
            set{ _inf3=value;}
            get{return _inf3;}
        }
	}
}
