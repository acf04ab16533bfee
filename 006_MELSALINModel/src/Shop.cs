/*
 * Describes one shop by ID and name, with three flags, the person in charge and the contact,
 * phone, address, a remark and two extra strings, Inf2 and Inf3. Every value is stored exactly as
 * it was set.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Shop 
	/// </summary>
	[Serializable]
	public class Shop
	{
		#region Model
		private string _shopid;
		/// <summary>
		/// The three flags are independent bools that all start false. This class sets no rule
		/// linking them, so any combination can be stored.
		/// </summary>
		private bool _whetherhead;
		private bool _whetherdirect;
		private bool _whetherfreeze;
		private string _shopname;
		private string _masterman;
		private string _linkman;
		/// <summary>
		/// Phone is a string, so leading zeros and separators are kept as entered.
		/// </summary>
		private string _phone;
		private string _address;
		private string _remark;
		/// <summary>
		/// Inf2 and Inf3 are plain strings whose meaning is not given in this class. Both start as
		/// null.
		/// </summary>
		private string _inf2;
		private string _inf3;
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// 是否总店
		/// </summary>
		public bool WhetherHead
		{
			set{ _whetherhead=value;}
			get{return _whetherhead;}
		}
		/// <summary>
		/// 是否直营
		/// </summary>
		public bool WhetherDirect
		{
			set{ _whetherdirect=value;}
			get{return _whetherdirect;}
		}
		/// <summary>
		/// 是否冻结
		/// </summary>
		public bool WhetherFreeze
		{
			set{ _whetherfreeze=value;}
			get{return _whetherfreeze;}
		}
		/// <summary>
		/// 店名
		/// </summary>
		public string ShopName
		{
			set{ _shopname=value;}
			get{return _shopname;}
		}
		/// <summary>
		/// 负责人
		/// </summary>
		public string MasterMan
		{
			set{ _masterman=value;}
			get{return _masterman;}
		}
		/// <summary>
		/// 联系人
		/// </summary>
		public string LinkMan
		{
			set{ _linkman=value;}
			get{return _linkman;}
		}
		/// <summary>
		/// 电话
		/// </summary>
		public string Phone
		{
			set{ _phone=value;}
			get{return _phone;}
		}
		/// <summary>
		/// 地址
		/// </summary>
		public string Address
		{
			set{ _address=value;}
			get{return _address;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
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
