/*
 * Holds one survey entry about an employee as serializable get/set properties with no checks.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SurveyForEmployeeResult
	{
		#region Model 员工调查结果 成员

		private string _id; 
		private string _shopid; 
		private string _employeename; 
		/// <summary>
		/// EmployeeType and DataDescID are bare ints; the class gives no meaning to their values
		/// and a new instance holds 0 in each.
		/// </summary>
		private int _employeetype; 
		private DateTime _surveydate; 
		private int _datadescid; 

		public string ID
		{
			get{ return _id; }
			set{ _id =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string EmployeeName
		{
			get{ return _employeename; }
			set{ _employeename =value; }
		}

		public int EmployeeType
		{
			get{ return _employeetype; }
			set{ _employeetype =value; }
		}

		public DateTime SurveyDate
		{
			get{ return _surveydate; }
			set{ _surveydate =value; }
		}

		public int DataDescID
		{
			get{ return _datadescid; }
			set{ _datadescid =value; }
		}

		#endregion
	}
}
