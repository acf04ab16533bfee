/*
 * Holds one SurveyCustomerIdea entry, made of an ID, a ShopID, a SurveyDate and free-text
 * CustomerIdea, each a plain get/set.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SurveyCustomerIdea:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SurveyCustomerIdea
	{
		public SurveyCustomerIdea()
		{}
		#region Model
		private string _id;
		private string _shopid;
		/// <summary>
		/// SurveyDate is a DateTime, so an unset entry reads DateTime.MinValue rather than null.
		/// </summary>
		private DateTime _surveydate;
		private string _customeridea;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public DateTime SurveyDate
		{
			set{ _surveydate=value;}
			get{return _surveydate;}
		}
		public string CustomerIdea
		{
			set{ _customeridea=value;}
			get{return _customeridea;}
		}
		#endregion Model

	}
}
