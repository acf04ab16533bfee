/*
 * Plain property holders for a stock-in order header, a customer payment record and a purchase
 * detail line. Each property only reads or writes its backing field, with no checks, so IDs, dates
 * and decimals keep whatever the caller or a DAL mapping sets. WareInDetail is the model that the
 * WareInDetail data access class fills in GetModel and inserts in Add. StockWareIn and
 * WareInDetail are marked Serializable; CustomerMoney is not.
 */
namespace MELSALIN.Model
{
	using System;

	/// <summary>
	/// Header of a stock-in order; its OrderID and DealDate match the StockWareIn columns that
	/// GetStockWareInCount and the stock-in detail report filter on.
	/// </summary>
	[Serializable]
	public class StockWareIn
	{
		public StockWareIn()
		{
		}

		private string _orderID;
		public string OrderID
		{
			get{ return _orderID; }
			set{ _orderID = value; }
		}
		private string _billID;
		public string BillID
		{
			get{ return _billID; }
			set{ _billID = value; }
		}
		private string _sourceBillName;
		public string SourceBillName
		{
			get{ return _sourceBillName; }
			set{ _sourceBillName = value; }
		}
		private string _soruceBillID;
		public string SoruceBillID
		{
			get{ return _soruceBillID; }
			set{ _soruceBillID = value; }
		}
		private string _produceDepartment;
		public string ProduceDepartment
		{
			get{ return _produceDepartment; }
			set{ _produceDepartment = value; }
		}
		/// <summary>
		/// As non-nullable DateTime values, CheckDate and DealDate hold DateTime.MinValue until
		/// set.
		/// </summary>
		private System.DateTime _checkDate;
		public System.DateTime CheckDate
		{
			get{ return _checkDate; }
			set{ _checkDate = value; }
		}
		private string _checkMan;
		public string CheckMan
		{
			get{ return _checkMan; }
			set{ _checkMan = value; }
		}
		private System.DateTime _dealDate;
		public System.DateTime DealDate
		{
			get{ return _dealDate; }
			set{ _dealDate = value; }
		}
		private string _dealMan;
		public string DealMan
		{
			get{ return _dealMan; }
			set{ _dealMan = value; }
		}
		private string _remark;
		public string Remark
		{
			get{ return _remark; }
			set{ _remark = value; }
		}

	}
}

namespace MELSALIN.Model
{
	using System;

	/// <summary>
	/// Money is a decimal defaulting to 0, while ComeAndGoShouldMoney is held as a string.
	/// </summary>
	public class CustomerMoney
	{
		public CustomerMoney()
		{
		}

		private string _id;
		public string ID
		{
			get{ return _id; }
			set{ _id = value; }
		}
		/// <summary>
		/// OrderType is an int and defaults to 0 when never set.
		/// </summary>
		private int _ordertype;
		public int OrderType
		{
			get{ return _ordertype; }
			set{ _ordertype = value; }
		}
		private string _parentorderid;
		public string ParentOrderID
		{
			get{ return _parentorderid; }
			set{ _parentorderid = value; }
		}
		private string _remark;
		public string Remark
		{
			get{ return _remark; }
			set{ _remark = value; }
		}
		private string _orderid;
		public string OrderID
		{
			get{ return _orderid; }
			set{ _orderid = value; }
		}
		private string _customerid;
		public string CustomerID
		{
			get{ return _customerid; }
			set{ _customerid = value; }
		}
		private System.DateTime _moneydate;
		public System.DateTime MoneyDate
		{
			get{ return _moneydate; }
			set{ _moneydate = value; }
		}
		private string _paymoneyman;
		public string PayMoneyMan
		{
			get{ return _paymoneyman; }
			set{ _paymoneyman = value; }
		}
		private string _receiptmoneyman;
		public string ReceiptMoneyMan
		{
			get{ return _receiptmoneyman; }
			set{ _receiptmoneyman = value; }
		}
		private decimal _money;
		public decimal Money
		{
			get{ return _money; }
			set{ _money = value; }
		}
		private string _paytype;
		public string PayType
		{
			get{ return _paytype; }
			set{ _paytype = value; }
		}
		private string _payticketid;
		public string PayTicketID
		{
			get{ return _payticketid; }
			set{ _payticketid = value; }
		}
		private string _comeandgoshouldmoney;
		public string ComeAndGoShouldMoney
		{
			get{ return _comeandgoshouldmoney; }
			set{ _comeandgoshouldmoney = value; }
		}

	}
}

namespace MELSALIN.Model
{
	using System;

	/// <summary>
	/// 实体类WareInDetail 。采购单明细
	/// </summary>
	[Serializable]
	public class WareInDetail
	{
		/// <summary>
		/// ID values produced by the DAL's GetMaxId are 17 characters long.
		/// </summary>
		public WareInDetail()
		{}
		#region Model
		private string _id;
		private string _orderid;
		private string _wareid;
		private string _warename;
		private string _unit;
		private string _material;
		private string _spec;
		/// <summary>
		/// Amount and Price default to 0; the DAL's GetModel leaves them at 0 when the stored value
		/// is empty, and the report multiplies them line by line to get SumMoney.
		/// </summary>
		private decimal _amount;
		private decimal _price;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 单号
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 商品编号
		/// </summary>
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		/// <summary>
		/// 商品名称
		/// </summary>
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		/// <summary>
		/// 单位
		/// </summary>
		public string Unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		/// <summary>
		/// 牌号
		/// </summary>
		public string Material
		{
			set{ _material=value;}
			get{return _material;}
		}
		/// <summary>
		/// 规格
		/// </summary>
		public string Spec
		{
			set{ _spec=value;}
			get{return _spec;}
		}
		/// <summary>
		/// 数量
		/// </summary>
		public decimal Amount
		{
			set{ _amount=value;}
			get{return _amount;}
		}
		/// <summary>
		/// 单价
		/// </summary>
		public decimal Price
		{
			set{ _price=value;}
			get{return _price;}
		}
		#endregion Model

	}
}
