using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类Provide 。供应商
	/// </summary>
	[Serializable]
	public class Provide
	{
		public Provide()
		{}
		#region Model
		private string _provideid;
		private string _providename;
		private string _linkman;
		private string _phone;
		private string _fax;
		private string _mobile;
		private string _address;
		private string _remark;
		private decimal _shouldpay;
		/// <summary>
		/// 供应商编号
		/// </summary>
		public string ProvideID
		{
			set{ _provideid=value;}
			get{return _provideid;}
		}
		/// <summary>
		/// 供应商名称
		/// </summary>
		public string ProvideName
		{
			set{ _providename=value;}
			get{return _providename;}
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
		/// 传真
		/// </summary>
		public string Fax
		{
			set{ _fax=value;}
			get{return _fax;}
		}
		/// <summary>
		/// 手机
		/// </summary>
		public string Mobile
		{
			set{ _mobile=value;}
			get{return _mobile;}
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
		/// <summary>
		/// 应付款
		/// </summary>
		public decimal ShouldPay
		{
			set{ _shouldpay=value;}
			get{return _shouldpay;}
		}
		#endregion Model

	}
}
