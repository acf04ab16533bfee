/*
 * Holds one InsiderIntegral row that links an InsiderID, ShopID and OrderID with a ConsumeMoney
 * amount, a ConsumeDate and an IntegralValue, each stored and returned unchanged.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// InsiderIntegral:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class InsiderIntegral
	{
		public InsiderIntegral()
		{}
		#region Model
		private string _id;
		private string _insiderid;
		private string _shopid;
		private string _orderid;
		private string _ordertype;
		/// <summary>
		/// ConsumeMoney and IntegralValue are separate decimals, so no point rate is applied here.
		/// A ConsumeMoney of 200 leaves IntegralValue at 0 until a caller sets it.
		/// </summary>
		private decimal _consumemoney;
		private DateTime _consumedate;
		/// <summary>
		/// IntegralValue is a decimal while Insider keeps its point totals as long. Adding it to
		/// those totals needs an explicit cast, which truncates toward zero, so 12.7 becomes 12.
		/// </summary>
		private decimal _integralvalue;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string InsiderID
		{
			set{ _insiderid=value;}
			get{return _insiderid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public string OrderType
		{
			set{ _ordertype=value;}
			get{return _ordertype;}
		}
		public decimal ConsumeMoney
		{
			set{ _consumemoney=value;}
			get{return _consumemoney;}
		}
		public DateTime ConsumeDate
		{
			set{ _consumedate=value;}
			get{return _consumedate;}
		}
		public decimal IntegralValue
		{
			set{ _integralvalue=value;}
			get{return _integralvalue;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
