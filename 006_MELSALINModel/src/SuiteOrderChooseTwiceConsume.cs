/*
 * Holds one item in a second-round purchase for a service. It has the item's name, spec, int
 * amount, ID, sale and cost prices, a remark and an album text, as ten serializable properties. No
 * totals or margins are computed, and every string starts null and every number zero.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderChooseTwiceConsume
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
		private string _serviceid;
        public string ServiceID
        {
            set{ _serviceid=value;}
            get{return _serviceid;}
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
		/// WareAmount is an int here but a decimal in SuiteOrderDetail. Copying from that class to
		/// this one needs an explicit cast, which drops any fractional part.
		/// </summary>
		private int _wareamount;
        public int WareAmount
        {
            set{ _wareamount=value;}
            get{return _wareamount;}
        }
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
        }
		/// <summary>
		/// WarePrice and CostPrice are independent. No check keeps the cost below the price, and
		/// neither is multiplied by WareAmount here.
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
		/// AblumInf is free text, spelled as it stands, and the same property name appears in
		/// SuiteOrderDetail.
		/// </summary>
		private string _abluminf;
        public string AblumInf
        {
            set{ _abluminf=value;}
            get{return _abluminf;}
        }
	}
}
