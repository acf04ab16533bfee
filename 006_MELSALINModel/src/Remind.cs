/*
 * Holds one reminder row as a serializable bag of eleven read-write properties, each a direct
 * pass-through to its private field with no validation. The reminder links to a shop, a customer
 * and an order through string identifiers. It also carries names and a phone number copied in as
 * plain strings.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:业务提醒实体类
	/// </summary>
	[Serializable]
	public class Remind
	{
		public Remind()
		{}
		#region Model
		private string _id;
		private string _shopid;
		private string _customerid;
		private bool _whetherinsider;
		private DateTime _reminddate;
		private int _remindtypeid;
		private string _orderid;
		private int _ordertypeid;
		private string _manname;
		private string _womanname;
		private string _phone;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string CustomerID
		{
			set{ _customerid=value;}
			get{return _customerid;}
		}
		public bool WhetherInsider
		{
			set{ _whetherinsider=value;}
			get{return _whetherinsider;}
		}
		public DateTime RemindDate
		{
			set{ _reminddate=value;}
			get{return _reminddate;}
		}
		/// <summary>
		/// RemindTypeID and OrderTypeID are bare ints with no enum or range check, so any value is
		/// accepted, including 0 when unset.
		/// </summary>
		public int RemindTypeID
		{
			set{ _remindtypeid=value;}
			get{return _remindtypeid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public int OrderTypeID
		{
			set{ _ordertypeid=value;}
			get{return _ordertypeid;}
		}
		public string ManName
		{
			set{ _manname=value;}
			get{return _manname;}
		}
		public string WomanName
		{
			set{ _womanname=value;}
			get{return _womanname;}
		}
		public string Phone
		{
			set{ _phone=value;}
			get{return _phone;}
		}
		#endregion Model

	}
}
