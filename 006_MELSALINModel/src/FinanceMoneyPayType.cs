/*
 * Pairs a per-shop ID with one payment type name, as a serializable property bag with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class FinanceMoneyPayType
	{
		private string _typeid;
        /// <summary>
        /// TypeID
        /// </summary>
        public string TypeID
        {
            set{ _typeid=value;}
            get{return _typeid;}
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
		/// The name is returned exactly as stored, so lookups by name depend on the spelling and
		/// case used when it was written.
		/// </summary>
		private string _paytypename;
        public string PayTypeName
        {
            set{ _paytypename=value;}
            get{return _paytypename;}
        }
	}
}
