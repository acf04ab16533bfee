using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类StockCheck 。库存盘点单
	/// </summary>
	[Serializable]
	public class StockCheck
	{
		public StockCheck()
		{}
		#region Model
		private string _orderid;
		private string _billid;
		private DateTime _checkdate;
		private string _checkman;
		private DateTime _dealdate;
		private string _dealman;
		private string _remark;
		/// <summary>
		/// 盘点单ID
		/// </summary>
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		/// <summary>
		/// 单据编号
		/// </summary>
		public string BillID
		{
			set{ _billid=value;}
			get{return _billid;}
		}
		/// <summary>
		/// 盘点日期
		/// </summary>
		public DateTime CheckDate
		{
			set{ _checkdate=value;}
			get{return _checkdate;}
		}
		/// <summary>
		/// 盘点人
		/// </summary>
		public string CheckMan
		{
			set{ _checkman=value;}
			get{return _checkman;}
		}
		/// <summary>
		/// 制单日期
		/// </summary>
		public DateTime DealDate
		{
			set{ _dealdate=value;}
			get{return _dealdate;}
		}
		/// <summary>
		/// 制单人
		/// </summary>
		public string DealMan
		{
			set{ _dealman=value;}
			get{return _dealman;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
