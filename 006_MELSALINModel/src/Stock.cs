/*
 * Holds one stock line for a shop as nine serializable properties. It links to an item by WareID
 * and repeats the item's name, short name, spec and unit, with a current amount and a minimum
 * amount. Nothing keeps these copies in step with the item record.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class Stock
	{
		private string _stockid;
        public string StockID
        {
            set{ _stockid=value;}
            get{return _stockid;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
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
		/// <summary>
		/// CurAmount is a decimal with no lower bound, so a negative value is stored as given.
		/// </summary>
		private decimal _curamount;
        public decimal CurAmount
        {
            set{ _curamount=value;}
            get{return _curamount;}
        }
		/// <summary>
		/// LeastAmount is a decimal here but an int in Ware. Copying from this class to Ware needs
		/// an explicit cast, which truncates toward zero, so 2.7 becomes 2. No comparison with
		/// CurAmount happens in this class.
		/// </summary>
		private decimal _leastamount;
        public decimal LeastAmount
        {
            set{ _leastamount=value;}
            get{return _leastamount;}
        }
	}
}
