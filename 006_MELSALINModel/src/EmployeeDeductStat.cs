/*
 * Holds one per-employee result: a name and two decimal totals. It has no ID or shop field, and
 * both amounts read 0 until set.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EmployeeDeductStat 
	/// </summary>
	[Serializable]
	public class EmployeeDeductStat
	{
		#region Model
		private string _employeename;
		private decimal _achievement;
		private decimal _deductmoney;
		public string EmployeeName
		{
			set{ _employeename=value;}
			get{return _employeename;}
		}
		public decimal Achievement
		{
			set{ _achievement=value;}
			get{return _achievement;}
		}
		public decimal DeductMoney
		{
			set{ _deductmoney=value;}
			get{return _deductmoney;}
		}
		#endregion Model

	}
}
