using System;
namespace MELSALIN.Model
{
    /// <summary>
    /// 实体类 WareInBack 。
    /// </summary>
    [Serializable]
    public class WareInBack
    {
        /// <summary>
        /// 进货退货单号
        /// </summary>
        private string _orderid;
        /// <summary>
        /// 付款方式
        /// </summary>
        private string _paytype;
        /// <summary>
        /// 付款单号
        /// </summary>
        private string _payticketid;
        /// <summary>
        /// 制单人备注
        /// </summary>
        private string _remark;
        /// <summary>
        /// 供应商编号
        /// </summary>
        private string _provideid;
        /// <summary>
        /// 制单日期
        /// </summary>
        private DateTime _orderdate;
        /// <summary>
        /// 制单人
        /// </summary>
        private string _orderman;
        /// <summary>
        /// 应付款
        /// </summary>
        private decimal _shouldmoney;
        /// <summary>
        /// 已付款
        /// </summary>
        private decimal _firstmoney;
        /// <summary>
        /// 付款日期
        /// </summary>
        private DateTime _moneydate;
        /// <summary>
        /// 付款办理人
        /// </summary>
        private string _paymoneyman;
        /// <summary>
        /// 收款人
        /// </summary>
        private string _receiptmoneyman;
        /// <summary>
        /// 是否结清到帐
        /// </summary>
        private bool _whetherOver;

        private string _comeandgoshouldmoney;

        public WareInBack()
        { }
        #region Model
        /// <summary>
        /// 进货退货单号
        /// </summary>
        public string OrderID
        {
            set { _orderid = value; }
            get { return _orderid; }
        }
        /// <summary>
        /// 付款方式
        /// </summary>
        public string PayType
        {
            set { _paytype = value; }
            get { return _paytype; }
        }
        /// <summary>
        /// 付款单号
        /// </summary>
        public string PayTicketID
        {
            set { _payticketid = value; }
            get { return _payticketid; }
        }
        /// <summary>
        /// 制单人备注
        /// </summary>
        public string Remark
        {
            set { _remark = value; }
            get { return _remark; }
        }
        /// <summary>
        /// 供应商编号
        /// </summary>
        public string ProvideID
        {
            set { _provideid = value; }
            get { return _provideid; }
        }
        /// <summary>
        /// 制单日期
        /// </summary>
        public DateTime OrderDate
        {
            set { _orderdate = value; }
            get { return _orderdate; }
        }
        /// <summary>
        /// 制单人
        /// </summary>
        public string OrderMan
        {
            set { _orderman = value; }
            get { return _orderman; }
        }
        /// <summary>
        /// 应付款
        /// </summary>
        public decimal ShouldMoney
        {
            set { _shouldmoney = value; }
            get { return _shouldmoney; }
        }
        /// <summary>
        /// 已付款
        /// </summary>
        public decimal FirstMoney
        {
            set { _firstmoney = value; }
            get { return _firstmoney; }
        }
        /// <summary>
        /// 付款日期
        /// </summary>
        public DateTime MoneyDate
        {
            set { _moneydate = value; }
            get { return _moneydate; }
        }
        /// <summary>
        /// 付款办理人
        /// </summary>
        public string PayMoneyMan
        {
            set { _paymoneyman = value; }
            get { return _paymoneyman; }
        }
        /// <summary>
        /// 收款人
        /// </summary>
        public string ReceiptMoneyMan
        {
            set { _receiptmoneyman = value; }
            get { return _receiptmoneyman; }
        }
        /// <summary>
        /// 是否结清到帐
        /// </summary>
        public bool WhetherOver
        {
            set { _whetherOver = value; }
            get { return _whetherOver; }
        }

        public string ComeAndGoShouldMoney
        {
            set { _comeandgoshouldmoney = value; }
            get { return _comeandgoshouldmoney; }
        }
        #endregion Model

    }
}
