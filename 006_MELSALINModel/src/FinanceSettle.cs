/*
 * Records one settlement against a named account for a shop as five serializable properties with
 * no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class FinanceSettle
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
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _accountname;
        public string AccountName
        {
            set{ _accountname=value;}
            get{return _accountname;}
        }
		/// <summary>
		/// SettleDate defaults to default(DateTime) and is never set to the current time here.
		/// </summary>
		private DateTime _settledate;
        public DateTime SettleDate
        {
            set{ _settledate=value;}
            get{return _settledate;}
        }
		/// <summary>
		/// SettleMoney takes any decimal, including zero or negative, because there is no
		/// validation.
		/// </summary>
		private decimal _settlemoney;
        public decimal SettleMoney
        {
            set{ _settlemoney=value;}
            get{return _settlemoney;}
        }
	}
}
