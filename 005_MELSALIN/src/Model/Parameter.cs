/*
 * Holds system parameters as plain get/set properties with no checks: eight MaxID strings, the
 * company contact and account text fields, the UseAutoStock flag and the Logo byte array. Values
 * are only stored and returned. The BLL Parameter class hands one such object out through GetModel
 * and takes it back through Update, so a change takes effect only when the whole object is passed
 * to Update.
 */
using System;
namespace MELSALIN.Model
{
    /// <summary>
    /// 系统参数
    /// </summary>
    public class Parameter
    {
        public Parameter()
        { }
        #region Model
        /// <summary>
        /// The eight MaxID fields hold strings and stay null until they are set.
        /// </summary>
        private string _wareinmaxid;
        private string _wareinpaymaxid;
        private string _wareinbackmaxid;
        private string _wareinbackpaymaxid;
        private string _wareoutmaxid;
        private string _wareoutpaymaxid;
        private string _wareoutbackmaxid;
        private string _wareoutbackpaymaxid;
        /// <summary>
        /// The company fields are free text, and nothing here limits their length or format.
        /// </summary>
        private string _corpname;
        private string _corpphone;
        private string _corpfax;
        private string _corpaddress;
        private string _corpaccount;
        private string _corpopenaccountbank;
        private string _corpotheraccount;
        /// <summary>
        /// Defaults to false until it is set.
        /// </summary>
        private bool _useautostock;
        /// <summary>
        /// The array is stored and returned by reference, so changing its bytes after a set or get
        /// also changes what this object holds. It starts as null.
        /// </summary>
        private Byte[] _logo;
        public string WareInMaxID
        {
            set { _wareinmaxid = value; }
            get { return _wareinmaxid; }
        }
        public string WareInPayMaxID
        {
            set { _wareinpaymaxid = value; }
            get { return _wareinpaymaxid; }
        }
        public string WareInBackMaxID
        {
            set { _wareinbackmaxid = value; }
            get { return _wareinbackmaxid; }
        }
        public string WareInBackPayMaxID
        {
            set { _wareinbackpaymaxid = value; }
            get { return _wareinbackpaymaxid; }
        }
        public string WareOutMaxID
        {
            set { _wareoutmaxid = value; }
            get { return _wareoutmaxid; }
        }
        public string WareOutPayMaxID
        {
            set { _wareoutpaymaxid = value; }
            get { return _wareoutpaymaxid; }
        }
        public string WareOutBackMaxID
        {
            set { _wareoutbackmaxid = value; }
            get { return _wareoutbackmaxid; }
        }
        public string WareOutBackPayMaxID
        {
            set { _wareoutbackpaymaxid = value; }
            get { return _wareoutbackpaymaxid; }
        }
        public string CorpName
        {
            set { _corpname = value; }
            get { return _corpname; }
        }
        public string CorpPhone
        {
            set { _corpphone = value; }
            get { return _corpphone; }
        }
        public string CorpFax
        {
            set { _corpfax = value; }
            get { return _corpfax; }
        }
        public string CorpAddress
        {
            set { _corpaddress = value; }
            get { return _corpaddress; }
        }
        public string CorpAccount
        {
            set { _corpaccount = value; }
            get { return _corpaccount; }
        }
        public string CorpOpenAccountBank
        {
            set { _corpopenaccountbank = value; }
            get { return _corpopenaccountbank; }
        }
        public string CorpOtherAccount
        {
            set { _corpotheraccount = value; }
            get { return _corpotheraccount; }
        }
        public bool UseAutoStock
        {
            set { _useautostock = value; }
            get { return _useautostock; }
        }
        public Byte[] Logo
        {
            set { _logo = value; }
            get { return _logo; }
        }
        #endregion Model

    }
}
