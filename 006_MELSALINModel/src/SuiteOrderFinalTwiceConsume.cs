/*
 * Holds one SuiteOrderFinalTwiceConsume line item tied to a ServiceID, with ware name, spec,
 * amount, id, price, cost and AblumInf, each stored unchanged. Its members match
 * SuiteOrderShootTwiceConsume field for field, though the two classes share no base type.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderFinalTwiceConsume:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SuiteOrderFinalTwiceConsume
	{
		public SuiteOrderFinalTwiceConsume()
		{}
		#region Model
		private string _id;
		private string _serviceid;
		private string _warename;
		private string _warespec;
		/// <summary>
		/// WareAmount and WarePrice are stored separately and no line total is computed. An amount
		/// of 3 at a price of 20 produces no 60 anywhere in this class.
		/// </summary>
		private int _wareamount;
		private string _wareid;
		private decimal _wareprice;
		private decimal _costprice;
		private string _remark;
		/// <summary>
		/// AblumInf is a free string with no structure imposed here.
		/// </summary>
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
