/*
 * Holds one item line of an order as eleven serializable properties. Each line is linked to its
 * order by OrderID and carries a name, a spec, a decimal amount, a class label, the item ID, sale
 * and cost prices, a remark and an album text. No totals are computed, and nothing here checks
 * that OrderID or WareID exist.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderDetail
	{
		private string _id;
        /// <summary>
        /// ID
        /// </summary>
        public string ID
        {
            set{ _id=value;}
            get{return _id;}
        }
		private string _orderid;
        public string OrderID
        {
            set{ _orderid=value;}
            get{return _orderid;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		private string _warespec;
        public string WareSpec
        {
            set{ _warespec=value;}
            get{return _warespec;}
        }
		/// <summary>
		/// WareAmount is a decimal, so partial quantities are allowed, and it is 0 until set.
		/// </summary>
		private decimal _wareamount;
        public decimal WareAmount
        {
            set{ _wareamount=value;}
            get{return _wareamount;}
        }
		private string _suitewareclass;
        /// <summary>
        ///Package表示套装基础物品，option表示可选配件，PAX表示加钱配件
        /// </summary>
        public string SuiteWareClass
        {
            // The class label is held as free text and nothing restricts it to the values listed
            // above. Code that branches on it must compare with the exact spelling and case that
            // was stored.
            set{ _suitewareclass=value;}
            get{return _suitewareclass;}
        }
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
        }
		/// <summary>
		/// WarePrice and CostPrice are kept separately. Any line total or margin, such as WarePrice
		/// times WareAmount, has to be worked out by the caller.
		/// </summary>
		private decimal _wareprice;
        public decimal WarePrice
        {
            set{ _wareprice=value;}
            get{return _wareprice;}
        }
		private decimal _costprice;
        public decimal CostPrice
        {
            set{ _costprice=value;}
            get{return _costprice;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
		/// <summary>
		/// AblumInf is stored unchanged and is null on a new instance.
		/// </summary>
		private string _abluminf;
        public string AblumInf
        {
            set{ _abluminf=value;}
            get{return _abluminf;}
        }
	}
}
