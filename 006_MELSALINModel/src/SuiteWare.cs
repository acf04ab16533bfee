/*
 * Holds one item of a suite as a serializable bag of nine read-write properties, linking SuiteID
 * to WareID and copying the item's name and spec as strings; each accessor only stores or returns
 * its field.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:SuiteWare
	/// </summary>
	[Serializable]
	public class SuiteWare
	{
		public SuiteWare()
		{}
		#region Model
		private string _id;
		private string _suiteid;
		private string _wareid;
		private string _warename;
		private string _warespec;
		private int _wareamount;
		private string _suitewareclass;
		private string _remark;
		private string _abluminf;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string SuiteID
		{
			set{ _suiteid=value;}
			get{return _suiteid;}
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
		public string WareSpec
		{
			set{ _warespec=value;}
			get{return _warespec;}
		}
		/// <summary>
		/// WareAmount is an int with no lower bound, so zero or negative quantities are accepted.
		/// </summary>
		public int WareAmount
		{
			set{ _wareamount=value;}
			get{return _wareamount;}
		}
		public string SuiteWareClass
		{
			set{ _suitewareclass=value;}
			get{return _suitewareclass;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		/// <summary>
		/// AblumInf is stored as a plain string and is never parsed here.
		/// </summary>
		public string AblumInf
		{
			set{ _abluminf=value;}
			get{return _abluminf;}
		}
		#endregion Model

	}
}
