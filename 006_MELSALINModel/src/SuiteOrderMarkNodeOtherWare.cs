/*
 * Tracks one item produced for a service through two steps, each with its own flag and date. It
 * also holds item details, two counts, two staff-name fields and a barcode, as fifteen
 * serializable properties. Each flag and its date are separate fields that no code here keeps in
 * step, so a caller that completes a step must set both. Nothing is computed or validated: strings
 * start null, counts start at 0, both flags start false and both dates start at default(DateTime).
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderMarkNodeOtherWare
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
		private string _serviceid;
        public string ServiceID
        {
            set{ _serviceid=value;}
            get{return _serviceid;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		private string _waresize;
        public string WareSize
        {
            set{ _waresize=value;}
            get{return _waresize;}
        }
		/// <summary>
		/// No check relates WareCount to TakeGoodCount. For example, a TakeGoodCount of 5 against a
		/// WareCount of 3 is stored as given.
		/// </summary>
		private int _warecount;
        public int WareCount
        {
            set{ _warecount=value;}
            get{return _warecount;}
        }
		private string _warephotoid;
        public string WarePhotoID
        {
            set{ _warephotoid=value;}
            get{return _warephotoid;}
        }
		private int _takegoodcount;
        public int TakeGoodCount
        {
            set{ _takegoodcount=value;}
            get{return _takegoodcount;}
        }
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
        }
		/// <summary>
		/// WhetherQuality and WhetherMatchGood are independent. Setting the second does not require
		/// or imply the first.
		/// </summary>
		private bool _whetherquality;
        public bool WhetherQuality
        {
            set{ _whetherquality=value;}
            get{return _whetherquality;}
        }
		private bool _whethermatchgood;
        public bool WhetherMatchGood
        {
            set{ _whethermatchgood=value;}
            get{return _whethermatchgood;}
        }
		/// <summary>
		/// QualityDate and MatchGoodDate stay at default(DateTime) until assigned, even after their
		/// flags are set to true.
		/// </summary>
		private DateTime _qualitydate;
        public DateTime QualityDate
        {
            set{ _qualitydate=value;}
            get{return _qualitydate;}
        }
		private DateTime _matchgooddate;
        public DateTime MatchGoodDate
        {
            set{ _matchgooddate=value;}
            get{return _matchgooddate;}
        }
		private string _designman;
        public string DesignMan
        {
            set{ _designman=value;}
            get{return _designman;}
        }
		private string _argman;
        public string ArgMan
        {
            set{ _argman=value;}
            get{return _argman;}
        }
		/// <summary>
		/// BarCode is a string, so leading zeros and non-digit characters are kept as written.
		/// </summary>
		private string _barcode;
        public string BarCode
        {
            set{ _barcode=value;}
            get{return _barcode;}
        }
	}
}
