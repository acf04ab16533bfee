/*
 * Holds one EveningTurnForeground record made of string identifiers and names plus three DateTime
 * stamps. Each is exposed through a get/set that stores the value as given, and nothing here
 * orders or compares the dates.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EveningTurnForeground:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class EveningTurnForeground
	{
		/// <summary>
		/// Leaves strings null and all three dates at DateTime.MinValue, which cannot be told apart
		/// from a minimum date stored on purpose.
		/// </summary>
		public EveningTurnForeground()
		{}
		#region Model
		private string _id;
		private string _markorderid;
		private string _warename;
		private DateTime _uploaddate;
		private DateTime _turnforegrounddate;
		private string _inceptman;
		private DateTime _inceptdate;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string MarkOrderID
		{
			set{ _markorderid=value;}
			get{return _markorderid;}
		}
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		public DateTime UploadDate
		{
			set{ _uploaddate=value;}
			get{return _uploaddate;}
		}
		public DateTime TurnForegroundDate
		{
			set{ _turnforegrounddate=value;}
			get{return _turnforegrounddate;}
		}
		public string InceptMan
		{
			set{ _inceptman=value;}
			get{return _inceptman;}
		}
		/// <summary>
		/// InceptDate is independent of UploadDate and TurnForegroundDate, and no check here keeps
		/// the three in sequence.
		/// </summary>
		public DateTime InceptDate
		{
			set{ _inceptdate=value;}
			get{return _inceptdate;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
