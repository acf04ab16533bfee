/*
 * Holds one income record as a serializable bag of eight read-write properties, each storing
 * straight into its private field without validation or conversion. Callers set the values and
 * read them back unchanged. A fresh instance starts with null strings, zero MoneyValue, false
 * WhetherSettle and DateTime.MinValue for MoneyDate.
 */
using System;
namespace MELSALIN.Model
{
    /// <summary>
    /// 数据库表:FinanceCommonMoneyIn
    /// </summary>
    [Serializable]
    public class FinanceCommonMoneyIn
    {
        public FinanceCommonMoneyIn()
        { }
        #region Model
        private string _id;
        private string _shopid;
        private DateTime _moneydate;
        private string _moneyintype;
        private decimal _moneyvalue;
        private string _dealman;
        private bool _whethersettle;
        private string _remark;
        public string ID
        {
            set { _id = value; }
            get { return _id; }
        }
        public string ShopID
        {
            set { _shopid = value; }
            get { return _shopid; }
        }
        /// <summary>
        /// MoneyDate is a non-nullable DateTime, so a missing date cannot be held as null, and an
        /// unset value reads as DateTime.MinValue.
        /// </summary>
        public DateTime MoneyDate
        {
            set { _moneydate = value; }
            get { return _moneydate; }
        }
        public string MoneyInType
        {
            set { _moneyintype = value; }
            get { return _moneyintype; }
        }
        public decimal MoneyValue
        {
            set { _moneyvalue = value; }
            get { return _moneyvalue; }
        }
        public string DealMan
        {
            set { _dealman = value; }
            get { return _dealman; }
        }
        /// <summary>
        /// WhetherSettle starts false because bool fields default to false, and it turns true only
        /// through an explicit set.
        /// </summary>
        public bool WhetherSettle
        {
            set { _whethersettle = value; }
            get { return _whethersettle; }
        }
        public string Remark
        {
            set { _remark = value; }
            get { return _remark; }
        }
        #endregion Model

    }
}
