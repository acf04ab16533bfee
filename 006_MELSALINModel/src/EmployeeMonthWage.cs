/*
 * Carries one shop's wage data for a year and month as plain serializable properties, with the
 * wage figures held as raw bytes.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class EmployeeMonthWage
	{
		private string _id;
        /// <summary>
        /// ID
        /// </summary>
        public string ID
        {
            set{ _id=value;}
            get{return _id;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		/// <summary>
		/// YearName and MonthName are plain ints with no range check, and both are 0 until set.
		/// </summary>
		private int _yearname;
        public int YearName
        {
            set{ _yearname=value;}
            get{return _yearname;}
        }
		private int _monthname;
        public int MonthName
        {
            set{ _monthname=value;}
            get{return _monthname;}
        }
		/// <summary>
		/// The setter keeps the caller's array reference rather than a copy, so later changes to
		/// that array show through WageTable.
		/// </summary>
		private byte[] _wagetable;
        public byte[] WageTable
        {
            set{ _wagetable=value;}
            get{return _wagetable;}
        }
	}
}
