/*
 * Holds one employee record as twelve settable properties. Each property is a direct get/set over
 * its own private field, with no checks, conversion or derived values. A caller creates it with
 * the empty constructor and fills properties in any order, since nothing links one property to
 * another. Because it is marked Serializable, the private fields are what a formatter writes.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Employee:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class Employee
	{
		/// <summary>
		/// Assigns nothing, so every string property reads null and BasicWage reads 0 until set.
		/// </summary>
		public Employee()
		{}
		#region Model
		private string _employeeid;
		private string _shopid;
		private string _workerid;
		private string _employeename;
		private string _idcardsn;
		private string _headshipname;
		private string _phone;
		/// <summary>
		/// A decimal keeps the wage exact in base ten, so a value such as 1234.56 reads back
		/// unchanged. Any range check is left to the caller.
		/// </summary>
		private decimal _basicwage;
		private string _remark;
		private string _inf1;
		private string _inf2;
		private string _inf3;
		public string EmployeeID
		{
			set{ _employeeid=value;}
			get{return _employeeid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string WorkerID
		{
			set{ _workerid=value;}
			get{return _workerid;}
		}
		public string EmployeeName
		{
			set{ _employeename=value;}
			get{return _employeename;}
		}
		public string IDCardSn
		{
			set{ _idcardsn=value;}
			get{return _idcardsn;}
		}
		public string HeadshipName
		{
			set{ _headshipname=value;}
			get{return _headshipname;}
		}
		public string Phone
		{
			set{ _phone=value;}
			get{return _phone;}
		}
		public decimal BasicWage
		{
			set{ _basicwage=value;}
			get{return _basicwage;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string Inf1
		{
			set{ _inf1=value;}
			get{return _inf1;}
		}
		public string Inf2
		{
			set{ _inf2=value;}
			get{return _inf2;}
		}
		public string Inf3
		{
			set{ _inf3=value;}
			get{return _inf3;}
		}
		#endregion Model

	}
}
