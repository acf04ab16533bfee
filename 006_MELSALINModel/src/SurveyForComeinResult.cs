using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SurveyForComeinResult 
	/// </summary>
	[Serializable]
	public class SurveyForComeinResult
	{
		#region Model
		/// <summary>
		/// One vote row per visitor survey; counts come from grouping rows, not from a stored
		/// total.
		/// </summary>
		private string _id;
		private string _shopid;
		private DateTime _surveydate;
		/// <summary>
		/// Int code with no values defined here.
		/// </summary>
		private int _surveytype;
		private string _votename;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// 调查日期
		/// </summary>
		public DateTime SurveyDate
		{
			set{ _surveydate=value;}
			get{return _surveydate;}
		}
		/// <summary>
		/// 调查类型
		/// </summary>
		public int SurveyType
		{
			set{ _surveytype=value;}
			get{return _surveytype;}
		}
		/// <summary>
		/// 投票人
		/// </summary>
		public string VoteName
		{
			set{ _votename=value;}
			get{return _votename;}
		}
		#endregion Model

	}
}
