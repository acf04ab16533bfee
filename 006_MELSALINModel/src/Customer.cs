/*
 * Carries one customer record as a plain bag of values: each private field backs one public
 * property whose getter returns it and whose setter overwrites it, with no checks, conversion or
 * events. Because of [Serializable], binary formatters write these private fields by name, so
 * renaming or retyping one changes the serialized form. A new instance holds null strings, zero
 * numbers, false and DateTime.MinValue until each is set.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class Customer
	{
		#region Model 客户表 成员

		private string _customerID; 
		private string _shopID; 
		/// <summary>
		/// BookDate is a DateTime while the other date-like members below are strings, so an unset
		/// BookDate reads as DateTime.MinValue, not null.
		/// </summary>
		private DateTime _bookDate; 
		private string _comeSource; 
		private string _areaName; 
		private string _familyAddress; 
		/// <summary>
		/// MarryDate and the birthday fields further down are plain text: nothing here parses or
		/// checks a date format, so any string or null is kept as given.
		/// </summary>
		private string _marryDate; 
		private string _manName; 
		private string _manQQ; 
		private string _manPhone; 
		private string _manMSN; 
		private string _manBirthday; 
		private string _manEmail; 
		private string _womanName; 
		private string _womanQQ; 
		private string _womanPhone; 
		private string _womanMSN; 
		private string _womanBirthday; 
		private string _womanEmail; 
		private string _savePath; 
		private string _commendMan; 
		/// <summary>
		/// SumConsumeTime and SumConsumeMoney are stored values, not computed here; setting one
		/// leaves the other as it was.
		/// </summary>
		private int _sumConsumeTime; 
		private decimal _sumConsumeMoney; 
		private string _remark; 
		/// <summary>
		/// RemindWhether, RemindYear and RemindStart are independent fields; no setter checks them
		/// against each other, so a false flag can sit beside a nonzero year.
		/// </summary>
		private bool _remindWhether; 
		private int _remindYear; 
		private DateTime _remindStart; 
		/// <summary>
		/// Inf1 to Inf4 are spare strings whose meaning this class does not fix.
		/// </summary>
		private string _inf1; 
		private string _inf2; 
		private string _inf3; 
		private string _inf4; 

		public string CustomerID
		{
			get{ return _customerID; }
			set{ _customerID =value; }
		}

		public string ShopID
		{
			get{ return _shopID; }
			set{ _shopID =value; }
		}

		public DateTime BookDate
		{
			get{ return _bookDate; }
			set{ _bookDate =value; }
		}

		public string ComeSource
		{
			get{ return _comeSource; }
			set{ _comeSource =value; }
		}

		public string AreaName
		{
			get{ return _areaName; }
			set{ _areaName =value; }
		}

		public string FamilyAddress
		{
			get{ return _familyAddress; }
			set{ _familyAddress =value; }
		}

		public string MarryDate
		{
			get{ return _marryDate; }
			set{ _marryDate =value; }
		}

		public string ManName
		{
			get{ return _manName; }
			set{ _manName =value; }
		}

		public string ManQQ
		{
			get{ return _manQQ; }
			set{ _manQQ =value; }
		}

		public string ManPhone
		{
			get{ return _manPhone; }
			set{ _manPhone =value; }
		}

		public string ManMSN
		{
			get{ return _manMSN; }
			set{ _manMSN =value; }
		}

		public string ManBirthday
		{
			get{ return _manBirthday; }
			set{ _manBirthday =value; }
		}

		public string ManEmail
		{
			get{ return _manEmail; }
			set{ _manEmail =value; }
		}

		public string WomanName
		{
			get{ return _womanName; }
			set{ _womanName =value; }
		}

		public string WomanQQ
		{
			get{ return _womanQQ; }
			set{ _womanQQ =value; }
		}

		public string WomanPhone
		{
			get{ return _womanPhone; }
			set{ _womanPhone =value; }
		}

		public string WomanMSN
		{
			get{ return _womanMSN; }
			set{ _womanMSN =value; }
		}

		public string WomanBirthday
		{
			get{ return _womanBirthday; }
			set{ _womanBirthday =value; }
		}

		public string WomanEmail
		{
			get{ return _womanEmail; }
			set{ _womanEmail =value; }
		}

		public string SavePath
		{
			get{ return _savePath; }
			set{ _savePath =value; }
		}

		public string CommendMan
		{
			get{ return _commendMan; }
			set{ _commendMan =value; }
		}

		public int SumConsumeTime
		{
			get{ return _sumConsumeTime; }
			set{ _sumConsumeTime =value; }
		}

		public decimal SumConsumeMoney
		{
			get{ return _sumConsumeMoney; }
			set{ _sumConsumeMoney =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		public bool RemindWhether
		{
			get{ return _remindWhether; }
			set{ _remindWhether =value; }
		}

		public int RemindYear
		{
			get{ return _remindYear; }
			set{ _remindYear =value; }
		}

		public DateTime RemindStart
		{
			get{ return _remindStart; }
			set{ _remindStart =value; }
		}

		public string Inf1
		{
			get{ return _inf1; }
			set{ _inf1 =value; }
		}

		public string Inf2
		{
			get{ return _inf2; }
			set{ _inf2 =value; }
		}

		public string Inf3
		{
			get{ return _inf3; }
			set{ _inf3 =value; }
		}

		public string Inf4
		{
			get{ return _inf4; }
			set{ _inf4 =value; }
		}

		#endregion
	}
}
