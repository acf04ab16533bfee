/*
 * Records one incoming payment as sixteen get/set properties over private fields. The payment is
 * linked to a shop, an order, a service and a customer by string IDs only, and nothing here checks
 * that those IDs exist or agree. A new instance has null strings, zero amounts and counters, both
 * flags false, and MoneyDate at default(DateTime). No property reads or changes another one, so
 * callers can fill them in any order.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class FinanceMainMoneyIn
	{
		private string _financeid;
        public string FinanceID
        {
            set{ _financeid=value;}
            get{return _financeid;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _orderid;
        public string OrderID
        {
            set{ _orderid=value;}
            get{return _orderid;}
        }
		private string _serviceid;
        public string ServiceID
        {
            set{ _serviceid=value;}
            get{return _serviceid;}
        }
		private string _moneyintype;
        public string MoneyInType
        {
            set{ _moneyintype=value;}
            get{return _moneyintype;}
        }
		/// <summary>
		/// MoneyValue is a decimal with no sign or range check, so refunds or corrections stored as
		/// negatives pass through unchanged.
		/// </summary>
		private decimal _moneyvalue;
        public decimal MoneyValue
        {
            set{ _moneyvalue=value;}
            get{return _moneyvalue;}
        }
		private string _paytype;
        public string PayType
        {
            set{ _paytype=value;}
            get{return _paytype;}
        }
		private string _receiptmoneyman;
        public string ReceiptMoneyMan
        {
            set{ _receiptmoneyman=value;}
            get{return _receiptmoneyman;}
        }
		private string _paymoneyman;
        public string PayMoneyMan
        {
            set{ _paymoneyman=value;}
            get{return _paymoneyman;}
        }
		/// <summary>
		/// IntegralValue is a separate int and is not derived from MoneyValue here; the conversion
		/// between the two lives elsewhere, if anywhere.
		/// </summary>
		private int _integralvalue;
        public int IntegralValue
        {
            set{ _integralvalue=value;}
            get{return _integralvalue;}
        }
		/// <summary>
		/// SerialNumber is not generated or checked for uniqueness here; it stays 0 until a caller
		/// assigns it.
		/// </summary>
		private int _serialnumber;
        public int SerialNumber
        {
            set{ _serialnumber=value;}
            get{return _serialnumber;}
        }
		/// <summary>
		/// MoneyDate is not stamped with the current time. An instance that is never assigned keeps
		/// default(DateTime), which callers must treat as "unset".
		/// </summary>
		private DateTime _moneydate;
        public DateTime MoneyDate
        {
            set{ _moneydate=value;}
            get{return _moneydate;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
		private string _customerid;
        public string CustomerID
        {
            set{ _customerid=value;}
            get{return _customerid;}
        }
		/// <summary>
		/// WhetherInsider starts as false, so a record that is never flagged counts as a
		/// non-insider payment.
		/// </summary>
		private bool _whetherinsider;
        public bool WhetherInsider
        {
            set{ _whetherinsider=value;}
            get{return _whetherinsider;}
        }

        /// <summary>
        /// WhetherSettle also starts as false, so every newly built record reads as unsettled until
        /// a caller sets it.
        /// </summary>
        private bool _whethersettle;
        public bool WhetherSettle
        {
            set { _whethersettle = value; }
            get { return _whethersettle; }
        }
	}
}
