/*
 * Data holders with no logic. StockWareOut carries the header of an outbound stock bill, and
 * ClientParameter carries a computer ID and a register ID. Every property is a plain get/set over
 * a private field, with no validation or defaults beyond what the language gives.
 */
using System;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.DAL;

namespace MELSALIN.Model
{
    /// <summary>
    /// 实体类StockWareOut 的摘要说明。
    /// </summary>
    [Serializable]
    public class StockWareOut
    {
        public StockWareOut()
		{
		}

		#region Model
		/// <summary>
		/// Strings start as null until set, so readers must handle null for any field not filled.
		/// </summary>
		private string _orderid;
		private string _billid;
		private string _sourcebillname;
		/// <summary>
		/// The property name SoruceBillID must be used exactly as spelled wherever this model is
		/// mapped.
		/// </summary>
		private string _soruceBillID;
		private string _materialDepartmentOut;
		/// <summary>
		/// DateTime fields start at DateTime.MinValue until assigned, so an unset date cannot be
		/// told apart from one set to that value.
		/// </summary>
		private DateTime _materialdate;
		private string _materialman;
        private string _SendMaterialMan;
		/// <summary>
		/// Same default as MaterialDate: DateTime.MinValue until assigned.
		/// </summary>
		private DateTime _dealdate;
		private string _dealman;
		private string _remark;

        /// <summary>
        /// 领料人
        /// </summary>
        public string SendMaterialMan
        {
            get { return _SendMaterialMan; }
            set { _SendMaterialMan = value; }
        }
		/// <summary>
		/// 出库单信息序号
		/// </summary>
		public string OrderID
        {
            get { return _orderid; }
			set{ _orderid=value;}
		}
		/// <summary>
		/// 出库单序号
		/// </summary>
		public string BillID
		{
            get { return _billid; }
			set{ _billid=value;}
		}
		/// <summary>
		/// 来源单据名,盘点、销售
		/// </summary>
		public string SourceBillName
		{
			get{ return _sourcebillname;}
			set{ _sourcebillname=value;}
		}
		/// <summary>
		/// 来源单据序号
		/// </summary>
		public string SoruceBillID
		{
			get{ return _soruceBillID;}
			set{ _soruceBillID=value;}
		}
        /// <summary>
        /// 出库部门
        /// </summary>
        public string MaterialDepartmentOut
		{
            get { return _materialDepartmentOut; }
            set { _materialDepartmentOut = value; }
		}
		/// <summary>
		/// 出库日期
		/// </summary>
		public DateTime MaterialDate
		{
			get{ return _materialdate;}
			set{ _materialdate=value;}
		}
		/// <summary>
		/// 出库经办人
		/// </summary>
		public string MaterialMan
		{
			get{ return _materialman;}
			set{ _materialman=value;}
		}
		/// <summary>
		/// 生效日期
		/// </summary>
		public DateTime DealDate
		{
			get{ return _dealdate;}
			set{ _dealdate=value;}
		}
		/// <summary>
		/// 生效输入人员
		/// </summary>
		public string DealMan
		{
			get{ return _dealman;}
			set{ _dealman=value;}
		}
		/// <summary>
		/// 备注说明
		/// </summary>
		public string Remark
		{
			get{ return _remark;}
			set{ _remark=value;}
		}
		#endregion
    }
    /// <summary>
    /// 保存电脑的信息
    /// </summary>
    public class ClientParameter
    {
        /// <summary>
        /// Holds just two string values, the computer ID and the register ID, with no checks on
        /// either; both stay null until set.
        /// </summary>
        public ClientParameter()
        {}
        private string _ComputerID;
        private string _registerid;
        public string ComputerID
        {
            set { _ComputerID = value; }
            get { return _ComputerID; }
        }
        public string RegisterID
        {
            set { _registerid = value; }
            get { return _registerid; }
        }
    }
}
