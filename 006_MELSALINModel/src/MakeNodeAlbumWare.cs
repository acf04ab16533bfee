/*
 * Holds one MakeNodeAlbumWare record that describes an album through string attributes and four
 * int counts. Each property is a plain get/set over its own field, with no arithmetic between
 * them.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// MakeNodeAlbumWare:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class MakeNodeAlbumWare
	{
		public MakeNodeAlbumWare()
		{}
		#region Model
		private string _ablumid;
		private string _ablumname;
		private string _ablumsize;
		private string _ablumtype;
		private string _ablumheart;
		/// <summary>
		/// InAblumCount, AblumPageCount, AblumAmount and AblumAddPageAmount are separate ints
		/// starting at 0. Nothing here derives one from another or rejects negative values.
		/// </summary>
		private int _inablumcount;
		private int _ablumpagecount;
		/// <summary>
		/// AblumTemplet is only a string; this class does not load or check any template.
		/// </summary>
		private string _ablumtemplet;
		/// <summary>
		/// _ablumAmount uses a different casing from its neighbours, but it is the field that
		/// AblumAmount reads and writes.
		/// </summary>
		private int _ablumAmount;
		private int _ablumaddpageamount;
		private string _remark;
		public string AblumID
		{
			set{ _ablumid=value;}
			get{return _ablumid;}
		}
		public string AblumName
		{
			set{ _ablumname=value;}
			get{return _ablumname;}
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
		public string AblumTemplet
		{
			set{ _ablumtemplet=value;}
			get{return _ablumtemplet;}
		}
		public int AblumAmount
		{
			set{ _ablumAmount=value;}
			get{return _ablumAmount;}
		}
		public int AblumAddPageAmount
		{
			set{ _ablumaddpageamount=value;}
			get{return _ablumaddpageamount;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
