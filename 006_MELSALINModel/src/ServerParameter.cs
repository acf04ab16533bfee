/*
 * Groups the values used to reach a database: a server address, database name, user name, password
 * and an int version, plus thirteen extra strings, Inf1 to Inf13. Every property simply stores and
 * returns its own field.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// ServerParameter 
	/// </summary>
	[Serializable]
	public class ServerParameter
	{
		#region Model
		/// <summary>
		/// ServerIP is a string, so any host text is accepted without a format check.
		/// </summary>
		private string _serverip;
		private string _dbname;
		private string _username;
		/// <summary>
		/// Like every field here, the password is part of the serialized state, because
		/// [Serializable] covers private fields.
		/// </summary>
		private string _userpwd;
		/// <summary>
		/// DBVersion is an int, so it holds whole numbers only and reads 0 until set.
		/// </summary>
		private int _dbversion;
		/// <summary>
		/// The Inf fields are strings whose meaning is not given in this class. Each one defaults
		/// to null.
		/// </summary>
		private string _inf1;
		private string _inf2;
		private string _inf3;
		private string _inf4;
		private string _inf5;
		private string _inf6;
		private string _inf7;
		private string _inf8;
		private string _inf9;
		private string _inf10;
		private string _inf11;
		private string _inf12;
		private string _inf13;
		/// <summary>
		/// 服务器IP
		/// </summary>
		public string ServerIP
		{
			set{ _serverip=value;}
			get{return _serverip;}
		}
		/// <summary>
		/// 数据库名称
		/// </summary>
		public string DBName
		{
			set{ _dbname=value;}
			get{return _dbname;}
		}
		/// <summary>
		/// 用户名
		/// </summary>
		public string UserName
		{
			set{ _username=value;}
			get{return _username;}
		}
		/// <summary>
		/// 密码
		/// </summary>
		public string UserPwd
		{
			set{ _userpwd=value;}
			get{return _userpwd;}
		}
		/// <summary>
		/// 数据库版本号
		/// </summary>
		public int DBVersion
		{
			set{ _dbversion=value;}
			get{return _dbversion;}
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
		public string Inf4
		{
			set{ _inf4=value;}
			get{return _inf4;}
		}
		public string Inf5
		{
			set{ _inf5=value;}
			get{return _inf5;}
		}
		public string Inf6
		{
			set{ _inf6=value;}
			get{return _inf6;}
		}
		public string Inf7
		{
			set{ _inf7=value;}
			get{return _inf7;}
		}
		public string Inf8
		{
			set{ _inf8=value;}
			get{return _inf8;}
		}
		public string Inf9
		{
			set{ _inf9=value;}
			get{return _inf9;}
		}
		public string Inf10
		{
			set{ _inf10=value;}
			get{return _inf10;}
		}
		public string Inf11
		{
			set{ _inf11=value;}
			get{return _inf11;}
		}
		public string Inf12
		{
			set{ _inf12=value;}
			get{return _inf12;}
		}
		public string Inf13
		{
			set{ _inf13=value;}
			get{return _inf13;}
		}
		#endregion Model

	}
}
