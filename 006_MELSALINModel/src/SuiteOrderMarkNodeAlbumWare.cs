/*
 * Describes one album item of a suite order, keyed by ID and linked to its order only through the
 * ServiceID string, as serializable get/set properties with no logic. Counts are ints, while
 * AblumSize, AblumPageCount and similar descriptors are free strings that nothing here parses or
 * validates. WhetherQuality and WhetherMatchGood each pair with a date, QualityDate and
 * MatchGoodDate, that the class never keeps consistent with its flag.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SuiteOrderMarkNodeAlbumWare
	{
		#region Model 套系订单_相册标记点_相册 成员

		private string _id; 
		private string _serviceid; 
		private string _ablumsize; 
		private string _ablumtype; 
		private string _ablumheart; 
		/// <summary>
		/// AblumCount, InAblumCount and TakeGoodCount are independent ints; no setter compares
		/// them, so TakeGoodCount may exceed AblumCount.
		/// </summary>
		private int _ablumcount; 
		private int _inablumcount; 
		/// <summary>
		/// AblumPageCount is a string, unlike the int counts around it, so any arithmetic on it
		/// needs a parse by the caller.
		/// </summary>
		private string _ablumpagecount; 
		private string _ablumtempate; 
		private string _ablumremark; 
		private int _takegoodcount; 
		private string _ablumid; 
		/// <summary>
		/// A true flag here with its date left unset still reads DateTime.MinValue for that date.
		/// </summary>
		private bool _whetherquality; 
		private bool _whethermatchgood; 
		private DateTime _qualitydate; 
		private DateTime _matchgooddate; 
		private string _designman; 
		private string _argman; 
		private string _barcode; 

		public string ID
		{
			get{ return _id; }
			set{ _id =value; }
		}

		public string ServiceID
		{
			get{ return _serviceid; }
			set{ _serviceid =value; }
		}

		public string AblumSize
		{
			get{ return _ablumsize; }
			set{ _ablumsize =value; }
		}

		public string AblumType
		{
			get{ return _ablumtype; }
			set{ _ablumtype =value; }
		}

		public string AblumHeart
		{
			get{ return _ablumheart; }
			set{ _ablumheart =value; }
		}

		public int AblumCount
		{
			get{ return _ablumcount; }
			set{ _ablumcount =value; }
		}

		public int InAblumCount
		{
			get{ return _inablumcount; }
			set{ _inablumcount =value; }
		}

		public string AblumPageCount
		{
			get{ return _ablumpagecount; }
			set{ _ablumpagecount =value; }
		}

		public string AblumTempate
		{
			get{ return _ablumtempate; }
			set{ _ablumtempate =value; }
		}

		public string AblumRemark
		{
			get{ return _ablumremark; }
			set{ _ablumremark =value; }
		}

		public int TakeGoodCount
		{
			get{ return _takegoodcount; }
			set{ _takegoodcount =value; }
		}

		public string AblumID
		{
			get{ return _ablumid; }
			set{ _ablumid =value; }
		}

		public bool WhetherQuality
		{
			get{ return _whetherquality; }
			set{ _whetherquality =value; }
		}

		public bool WhetherMatchGood
		{
			get{ return _whethermatchgood; }
			set{ _whethermatchgood =value; }
		}

		public DateTime QualityDate
		{
			get{ return _qualitydate; }
			set{ _qualitydate =value; }
		}

		public DateTime MatchGoodDate
		{
			get{ return _matchgooddate; }
			set{ _matchgooddate =value; }
		}

		public string DesignMan
		{
			get{ return _designman; }
			set{ _designman =value; }
		}

		public string ArgMan
		{
			get{ return _argman; }
			set{ _argman =value; }
		}

		public string BarCode
		{
			get{ return _barcode; }
			set{ _barcode =value; }
		}

		#endregion
	}
}
