/*
 * Holds one SuiteOrderShootTwiceConsume line item for a ServiceID, with ware name, spec, amount,
 * id, price, cost and AblumInf stored as given. It mirrors SuiteOrderFinalTwiceConsume member for
 * member without sharing a base type.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderShootTwiceConsume:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SuiteOrderShootTwiceConsume
	{
		public SuiteOrderShootTwiceConsume()
		{}
		#region Model
		private string _id;
		private string _serviceid;
		private string _warename;
		private string _warespec;
		/// <summary>
		/// WareAmount starts at 0, and nothing rejects negative counts.
		/// </summary>
		private int _wareamount;
		private string _wareid;
		/// <summary>
		/// WarePrice and CostPrice are separate decimals and no total is derived. Five wares at 12
		/// still leave no 60 stored here.
		/// </summary>
		private decimal _wareprice;
		private decimal _costprice;
		private string _remark;
		private string _abluminf;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		public string WareSpec
		{
			set{ _warespec=value;}
			get{return _warespec;}
		}
		public int WareAmount
		{
			set{ _wareamount=value;}
			get{return _wareamount;}
		}
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		public decimal WarePrice
		{
			set{ _wareprice=value;}
			get{return _wareprice;}
		}
		public decimal CostPrice
		{
			set{ _costprice=value;}
			get{return _costprice;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string AblumInf
		{
			set{ _abluminf=value;}
			get{return _abluminf;}
		}
		#endregion Model

	}
}
