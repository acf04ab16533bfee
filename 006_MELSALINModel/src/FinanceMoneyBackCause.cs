/*
 * Pairs a per-shop ID with one money-out cause text, as a serializable property bag with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class FinanceMoneyBackCause
	{
		private string _causeid;
        /// <summary>
        /// CauseID
        /// </summary>
        public string CauseID
        {
            set{ _causeid=value;}
            get{return _causeid;}
        }
		private string _shopid;
        /// <summary>
        /// ShopID
        /// </summary>
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		/// <summary>
		/// The cause text is stored exactly as given, and it is null on a new instance.
		/// </summary>
		private string _moneyoutcause;
        public string MoneyOutCause
        {
            set{ _moneyoutcause=value;}
            get{return _moneyoutcause;}
        }
	}
}
