/*
 * Records one present given to a customer of a shop. It holds the customer and an insider flag,
 * what was given and how many, when, who handled it and made the bill, why, and a remark.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// InsiderPresent 
	/// </summary>
	[Serializable]
	public class InsiderPresent
	{
		#region Model
		private string _presentid;
		private string _shopid;
		private string _customerid;
		/// <summary>
		/// A plain flag stored next to CustomerID. It holds whatever the caller set and is not
		/// looked up from the customer.
		/// </summary>
		private bool _whetherinsider;
		private string _presentname;
		/// <summary>
		/// An int with no lower bound in this class. An unset record reads 0.
		/// </summary>
		private int _presentamount;
		/// <summary>
		/// Reads as the default DateTime when it has not been set.
		/// </summary>
		private DateTime _presentdate;
		private string _dealman;
		private string _markbillman;
		private string _presentcause;
		private string _remark;
		private string _inf1;
		public string PresentID
		{
			set{ _presentid=value;}
			get{return _presentid;}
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
		public string PresentName
		{
			set{ _presentname=value;}
			get{return _presentname;}
		}
		public int PresentAmount
		{
			set{ _presentamount=value;}
			get{return _presentamount;}
		}
		public DateTime PresentDate
		{
			set{ _presentdate=value;}
			get{return _presentdate;}
		}
		public string DealMan
		{
			set{ _dealman=value;}
			get{return _dealman;}
		}
		public string MarkBillMan
		{
			set{ _markbillman=value;}
			get{return _markbillman;}
		}
		public string PresentCause
		{
			set{ _presentcause=value;}
			get{return _presentcause;}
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
		#endregion Model

	}
}
