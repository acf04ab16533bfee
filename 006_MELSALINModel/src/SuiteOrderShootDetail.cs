/*
 * Holds one shooting detail under a service item. It has its own ID, a location type, a style, a
 * photo count and a dress type.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderShootDetail 
	/// </summary>
	[Serializable]
	public class SuiteOrderShootDetail
	{
		#region Model
		private string _id;
		/// <summary>
		/// ServiceID links this row to a service item, but the link is only a string here and
		/// nothing checks that the item exists.
		/// </summary>
		private string _serviceid;
		private string _addresstype;
		private string _shootstyle;
		/// <summary>
		/// An int count. An unset row reads 0, and a negative value is stored as given.
		/// </summary>
		private int _shootphotoamount;
		private string _dresstype;
		/// <summary>
		/// 记录ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 服务项ID
		/// </summary>
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		/// <summary>
		/// 外景地点类型
		/// </summary>
		public string AddressType
		{
			set{ _addresstype=value;}
			get{return _addresstype;}
		}
		/// <summary>
		/// 拍摄风格
		/// </summary>
		public string ShootStyle
		{
			set{ _shootstyle=value;}
			get{return _shootstyle;}
		}
		/// <summary>
		/// 拍照量
		/// </summary>
		public int ShootPhotoAmount
		{
			set{ _shootphotoamount=value;}
			get{return _shootphotoamount;}
		}
		/// <summary>
		/// 服装类型
		/// </summary>
		public string DressType
		{
			set{ _dresstype=value;}
			get{return _dresstype;}
		}
		#endregion Model

	}
}
