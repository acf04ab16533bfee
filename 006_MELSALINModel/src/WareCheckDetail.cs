/*
 * Holds one line of a stock check as a serializable bag of eight read-write properties, linked to
 * its parent check through WareCheckID; the setters store values without checks.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:WareCheckDetail
	/// </summary>
	[Serializable]
	public class WareCheckDetail
	{
		public WareCheckDetail()
		{}
		#region Model
		private string _warecheckdetailid;
		private string _warecheckid;
		private string _wareid;
		private string _warename;
		private string _spec;
		private string _unit;
		private decimal _stockamount;
		private decimal _checkamount;
		public string WareCheckDetailID
		{
			set{ _warecheckdetailid=value;}
			get{return _warecheckdetailid;}
		}
		public string WareCheckID
		{
			set{ _warecheckid=value;}
			get{return _warecheckid;}
		}
		public string WareID
		{
			set{ _wareid=value;}
			get{return _wareid;}
		}
		public string WareName
		{
			set{ _warename=value;}
			get{return _warename;}
		}
		public string Spec
		{
			set{ _spec=value;}
			get{return _spec;}
		}
		public string Unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		/// <summary>
		/// StockAmount and CheckAmount are both decimals and no difference is derived here; a count
		/// of 10 against 12 in stock shows a gap of -2 only if a caller subtracts.
		/// </summary>
		public decimal StockAmount
		{
			set{ _stockamount=value;}
			get{return _stockamount;}
		}
		public decimal CheckAmount
		{
			set{ _checkamount=value;}
			get{return _checkamount;}
		}
		#endregion Model

	}
}
