/*
 * Records one event for an employee of a shop, with a type code, date, money amount and cause.
 * These are kept as plain settable values with no checks.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EmployeeHortatePunish 
	/// </summary>
	[Serializable]
	public class EmployeeHortatePunish
	{
		#region Model
		private string _id;
		private string _shopid;
		private string _employeename;
		/// <summary>
		/// An int code whose allowed values are not defined in this class. An unset record reads 0.
		/// </summary>
		private int _eventtype;
		/// <summary>
		/// Reads as the default DateTime until it is assigned, so an unset date cannot be told
		/// apart by a null check.
		/// </summary>
		private DateTime _eventdate;
		private decimal _eventmoney;
		private string _eventcause;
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
		public string EmployeeName
		{
			set{ _employeename=value;}
			get{return _employeename;}
		}
		public int EventType
		{
			set{ _eventtype=value;}
			get{return _eventtype;}
		}
		public DateTime EventDate
		{
			set{ _eventdate=value;}
			get{return _eventdate;}
		}
		public decimal EventMoney
		{
			set{ _eventmoney=value;}
			get{return _eventmoney;}
		}
		public string EventCause
		{
			set{ _eventcause=value;}
			get{return _eventcause;}
		}
		#endregion Model

	}
}
