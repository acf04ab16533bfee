using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类Customer 。客户
	/// </summary>
	[Serializable]
	public class Customer
	{
		public Customer()
		{}
		#region Model
		private string _customerid;
		private string _customername;
		private string _linkman;
		private string _phone;
		private string _fax;
		private string _mobile;
		private string _address;
		private string _remark;
		private decimal _shouldreceipt;
		/// <summary>
		/// 客户编号
		/// </summary>
		public string CustomerID
		{
			set{ _customerid=value;}
			get{return _customerid;}
		}
		/// <summary>
		/// 客户名称
		/// </summary>
		public string CustomerName
		{
			set{ _customername=value;}
			get{return _customername;}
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
		/// 应收款
		/// </summary>
		public decimal ShouldReceipt
		{
			set{ _shouldreceipt=value;}
			get{return _shouldreceipt;}
		}
		#endregion Model

	}
}
