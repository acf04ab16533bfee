/*
 * Records the replacement of one member card by another in a shop. It holds both card IDs, the
 * date, the handler, two name fields and a remark, as nine serializable properties with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class InsiderCardLost
	{
		private string _lostid;
        public string LostID
        {
            set{ _lostid=value;}
            get{return _lostid;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		/// <summary>
		/// Nothing here checks that OldInsiderID and NewInsiderID differ or that either one exists.
		/// A record can hold the same ID in both fields.
		/// </summary>
		private string _oldinsiderid;
        public string OldInsiderID
        {
            set{ _oldinsiderid=value;}
            get{return _oldinsiderid;}
        }
		private string _newinsiderid;
        public string NewInsiderID
        {
            set{ _newinsiderid=value;}
            get{return _newinsiderid;}
        }
		/// <summary>
		/// LostDate is not stamped automatically and stays at default(DateTime) until set.
		/// </summary>
		private DateTime _lostdate;
        public DateTime LostDate
        {
            set{ _lostdate=value;}
            get{return _lostdate;}
        }
		private string _dealman;
        public string DealMan
        {
            set{ _dealman=value;}
            get{return _dealman;}
        }
		/// <summary>
		/// The two name fields are plain strings copied as given, and both are null on a new
		/// instance.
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
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
	}
}
