/*
 * A plain entity with four read-write properties, each backed by its own private field with no
 * checks. A new instance has a null string, both dates at DateTime.MinValue and the count at zero.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Users:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class Users
	{
		public Users()
		{}
		#region Model
        private string _username;
        private DateTime _userpwd;
        private DateTime _truename;
        private int _userheadship;

		public string UserPwd
		{
			set{ _username=value;}
			get{return _username;}
		}
		public DateTime SetupDate
		{
			set{ _userpwd=value;}
			get{return _userpwd;}
		}
		public DateTime TryDate
		{
			set{ _truename=value;}
			get{return _truename;}
		}
		public int TodayTryTimes
		{
			set{ _userheadship=value;}
			get{return _userheadship;}
		}
		#endregion Model

	}
}
