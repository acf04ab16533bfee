/*
 * Holds one SuiteOrderTakeGoodAlbumWare record tied to a ServiceID, with album string attributes,
 * three int counts and OldMarkNodeID, each stored unchanged.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderTakeGoodAlbumWare:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SuiteOrderTakeGoodAlbumWare
	{
		public SuiteOrderTakeGoodAlbumWare()
		{}
		#region Model
		private string _id;
		private string _serviceid;
		private string _ablumsize;
		private string _ablumtype;
		private string _ablumheart;
		/// <summary>
		/// AblumCount, InAblumCount and AblumPageCount are independent ints starting at 0, and no
		/// total is derived from them.
		/// </summary>
		private int _ablumcount;
		private int _inablumcount;
		private int _ablumpagecount;
		/// <summary>
		/// AblumTempate is spelled differently from MakeNodeAlbumWare.AblumTemplet, so code that
		/// maps between the two classes has to pair these properties by hand.
		/// </summary>
		private string _ablumtempate;
		/// <summary>
		/// OldMarkNodeID is a plain string; no reference to any object is kept.
		/// </summary>
		private string _oldmarknodeid;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string AblumSize
		{
			set{ _ablumsize=value;}
			get{return _ablumsize;}
		}
		public string AblumType
		{
			set{ _ablumtype=value;}
			get{return _ablumtype;}
		}
		public string AblumHeart
		{
			set{ _ablumheart=value;}
			get{return _ablumheart;}
		}
		public int AblumCount
		{
			set{ _ablumcount=value;}
			get{return _ablumcount;}
		}
		public int InAblumCount
		{
			set{ _inablumcount=value;}
			get{return _inablumcount;}
		}
		public int AblumPageCount
		{
			set{ _ablumpagecount=value;}
			get{return _ablumpagecount;}
		}
		public string AblumTempate
		{
			set{ _ablumtempate=value;}
			get{return _ablumtempate;}
		}
		public string OldMarkNodeID
		{
			set{ _oldmarknodeid=value;}
			get{return _oldmarknodeid;}
		}
		#endregion Model

	}
}
