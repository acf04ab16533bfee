/*
 * Holds one return record for an order as a serializable bag of thirteen read-write properties,
 * each a direct pass-through with no checks. The five bool flags are independent, so any
 * combination can be stored, including all false. OtherCause carries free text alongside
 * WhetherOther.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:套系订单退场实体类
	/// </summary>
	[Serializable]
	public class SuiteOrderBack
	{
		public SuiteOrderBack()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		private DateTime _backdate;
		private decimal _backmoney;
		private bool _whetherservice;
		private bool _whethershoot;
		private bool _whethertoilet;
		private bool _whetherevening;
		private bool _whetherother;
		private string _othercause;
		private string _inf1;
		private string _inf2;
		private string _inf3;
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public DateTime BackDate
		{
			set{ _backdate=value;}
			get{return _backdate;}
		}
		/// <summary>
		/// BackMoney is a decimal with no sign check and no upper bound against any order total.
		/// </summary>
		public decimal BackMoney
		{
			set{ _backmoney=value;}
			get{return _backmoney;}
		}
		public bool WhetherService
		{
			set{ _whetherservice=value;}
			get{return _whetherservice;}
		}
		public bool WhetherShoot
		{
			set{ _whethershoot=value;}
			get{return _whethershoot;}
		}
		public bool WhetherToilet
		{
			set{ _whethertoilet=value;}
			get{return _whethertoilet;}
		}
		public bool WhetherEvening
		{
			set{ _whetherevening=value;}
			get{return _whetherevening;}
		}
		/// <summary>
		/// WhetherOther can be true without OtherCause, and OtherCause can be set while
		/// WhetherOther stays false; nothing here keeps the two in step.
		/// </summary>
		public bool WhetherOther
		{
			set{ _whetherother=value;}
			get{return _whetherother;}
		}
		public string OtherCause
		{
			set{ _othercause=value;}
			get{return _othercause;}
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
