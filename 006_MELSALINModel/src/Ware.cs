/*
 * Describes one catalogue item as eighteen serializable get/set properties. It holds two
 * identifiers, a type ID, names, a spec and a unit, cost and sell prices, a discount type with a
 * value, a minimum amount, two flags, a remark and three spare slots. No price, discount or stock
 * value is computed or checked here, and any such rule has to be applied by the code that uses
 * these values. A new instance has null strings, zero numbers and both flags false.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class Ware
	{
		/// <summary>
		/// ID and WareID are two separate strings, and nothing links them or checks that either one
		/// is unique.
		/// </summary>
		private string _id;
        public string ID
        {
            set{ _id=value;}
            get{return _id;}
        }
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
        }
		private string _waretypeid;
        public string WareTypeID
        {
            set{ _waretypeid=value;}
            get{return _waretypeid;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		private string _shortname;
        public string ShortName
        {
            set{ _shortname=value;}
            get{return _shortname;}
        }
		private string _spec;
        public string Spec
        {
            set{ _spec=value;}
            get{return _spec;}
        }
		private string _unit;
        public string Unit
        {
            set{ _unit=value;}
            get{return _unit;}
        }
		private decimal _costprice;
        public decimal CostPrice
        {
            set{ _costprice=value;}
            get{return _costprice;}
        }
		/// <summary>
		/// SellPrice is not derived from CostPrice, and a sell price below cost is stored without
		/// complaint.
		/// </summary>
		private decimal _sellprice;
        public decimal SellPrice
        {
            set{ _sellprice=value;}
            get{return _sellprice;}
        }
		/// <summary>
		/// DiscountType is free text and DiscountValue is a plain decimal. Neither is applied to
		/// SellPrice in this class, so what the value means, such as a rate or an amount, depends
		/// on how readers interpret DiscountType.
		/// </summary>
		private string _discounttype;
        public string DiscountType
        {
            set{ _discounttype=value;}
            get{return _discounttype;}
        }
		private decimal _discountvalue;
        public decimal DiscountValue
        {
            set{ _discountvalue=value;}
            get{return _discountvalue;}
        }
		/// <summary>
		/// LeastAmount is an int here but a decimal in Stock, so a value copied from Stock must be
		/// cast, which truncates any fraction.
		/// </summary>
		private int _leastamount;
        public int LeastAmount
        {
            set{ _leastamount=value;}
            get{return _leastamount;}
        }
		/// <summary>
		/// WhetherStock and WhetherHardware are independent flags that both start as false.
		/// </summary>
		private bool _whetherstock;
        public bool WhetherStock
        {
            set{ _whetherstock=value;}
            get{return _whetherstock;}
        }
		private bool _whetherhardware;
        public bool WhetherHardware
        {
            set{ _whetherhardware=value;}
            get{return _whetherhardware;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
		private string _inf1;
        public string Inf1
        {
            set{ _inf1=value;}
            get{return _inf1;}
        }
		private string _inf2;
        public string Inf2
        {
            set{ _inf2=value;}
            get{return _inf2;}
        }
		private string _inf3;
        public string Inf3
        {
            set{ _inf3=value;}
            get{return _inf3;}
        }
	}
}
