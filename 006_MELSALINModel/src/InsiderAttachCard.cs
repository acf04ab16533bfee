/*
 * Records one attached card issued under a member ID as nine serializable properties. The record
 * holds an issue date, a consumed flag with its own date, two name fields and two spare text
 * slots. The flag and the dates are independent fields: setting WhetherConsume does not stamp
 * ConsumeDate, and the reverse is also true.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class InsiderAttachCard
	{
		private string _attachcardid;
        public string AttachCardID
        {
            set{ _attachcardid=value;}
            get{return _attachcardid;}
        }
		private string _insiderid;
        public string InsiderID
        {
            set{ _insiderid=value;}
            get{return _insiderid;}
        }
		private DateTime _presentdate;
        public DateTime PresentDate
        {
            set{ _presentdate=value;}
            get{return _presentdate;}
        }
		/// <summary>
		/// WhetherConsume starts as false and is not tied to ConsumeDate, so a caller that marks a
		/// card consumed must set both fields.
		/// </summary>
		private bool _whetherconsume;
        public bool WhetherConsume
        {
            set{ _whetherconsume=value;}
            get{return _whetherconsume;}
        }
		/// <summary>
		/// While the card is unconsumed, ConsumeDate keeps default(DateTime) unless a caller
		/// assigns something else.
		/// </summary>
		private DateTime _consumedate;
        public DateTime ConsumeDate
        {
            set{ _consumedate=value;}
            get{return _consumedate;}
        }
		/// <summary>
		/// InsiderName1 and InsiderName2 are two separate free-text fields, and neither is checked
		/// against the other.
		/// </summary>
		private string _insidername1;
        public string InsiderName1
        {
            set{ _insidername1=value;}
            get{return _insidername1;}
        }
		private string _insidername2;
        public string InsiderName2
        {
            set{ _insidername2=value;}
            get{return _insidername2;}
        }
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
	}
}
