/*
 * Holds one photo-output record as a serializable bag of ten read-write properties, tied to an
 * order through the string OrderID, with no logic beyond storing and returning each value.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:拍摄片输出登记实体类
	/// </summary>
	[Serializable]
	public class ShootOutPhoto
	{
		public ShootOutPhoto()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private DateTime _outdate;
		private string _outman;
		private string _filesize;
		private int _photoamount;
		private string _savepath;
		private string _remark;
		private string _inf1;
		private string _inf2;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public DateTime OutDate
		{
			set{ _outdate=value;}
			get{return _outdate;}
		}
		public string OutMan
		{
			set{ _outman=value;}
			get{return _outman;}
		}
		/// <summary>
		/// FileSize is a string rather than a number, so it is kept exactly as entered and cannot
		/// be summed or compared numerically without parsing.
		/// </summary>
		public string FileSize
		{
			set{ _filesize=value;}
			get{return _filesize;}
		}
		public int PhotoAmount
		{
			set{ _photoamount=value;}
			get{return _photoamount;}
		}
		public string SavePath
		{
			set{ _savepath=value;}
			get{return _savepath;}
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
		#endregion Model

	}
}
