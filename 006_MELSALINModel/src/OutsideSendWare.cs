/*
 * Tracks one item sent outside and brought back. It holds a send date, a name, three further
 * dates, a visibility flag and a remark, as eight serializable properties. None of the four
 * DateTime fields is set automatically, and a new instance has all four at default(DateTime).
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class OutsideSendWare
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
		private DateTime _senddate;
        public DateTime SendDate
        {
            set{ _senddate=value;}
            get{return _senddate;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		/// <summary>
		/// Nothing enforces an order among SendDate, ReturnDate, BackDate and BackReturnDate. For
		/// example, a ReturnDate earlier than SendDate is stored as is.
		/// </summary>
		private DateTime _returndate;
        public DateTime ReturnDate
        {
            set{ _returndate=value;}
            get{return _returndate;}
        }
		private DateTime _backdate;
        public DateTime BackDate
        {
            set{ _backdate=value;}
            get{return _backdate;}
        }
		private DateTime _backreturndate;
        public DateTime BackReturnDate
        {
            set{ _backreturndate=value;}
            get{return _backreturndate;}
        }
		/// <summary>
		/// WhetherShow starts as false, so a record that is never flagged reads as not shown.
		/// </summary>
		private bool _whethershow;
        public bool WhetherShow
        {
            set{ _whethershow=value;}
            get{return _whethershow;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
	}
}
