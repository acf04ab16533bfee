/*
 * Records one card-change event as a serializable bag of eleven read-write properties that only
 * store and return their values. The old and new identifiers, the two names and the old and new
 * category names sit side by side as plain strings. The record therefore keeps its own copy of
 * those values, and later edits elsewhere do not change it.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:会员卡片更换实体类
	/// </summary>
	[Serializable]
	public class InsiderCardChange
	{
		public InsiderCardChange()
		{}
		#region Model
		private string _changeid;
		private string _shopid;
		private string _oldinsiderid;
		private string _newinsiderid;
		private DateTime _changedate;
		private string _dealman;
		private string _insidername1;
		private string _insidername2;
		private string _oldcatalogname;
		private string _newcatalogname;
		private string _remark;
		public string ChangeID
		{
			set{ _changeid=value;}
			get{return _changeid;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string OldInsiderID
		{
			set{ _oldinsiderid=value;}
			get{return _oldinsiderid;}
		}
		public string NewInsiderID
		{
			set{ _newinsiderid=value;}
			get{return _newinsiderid;}
		}
		/// <summary>
		/// ChangeDate reads as DateTime.MinValue until it is set, because DateTime is a
		/// non-nullable value type.
		/// </summary>
		public DateTime ChangeDate
		{
			set{ _changedate=value;}
			get{return _changedate;}
		}
		public string DealMan
		{
			set{ _dealman=value;}
			get{return _dealman;}
		}
		public string InsiderName1
		{
			set{ _insidername1=value;}
			get{return _insidername1;}
		}
		public string InsiderName2
		{
			set{ _insidername2=value;}
			get{return _insidername2;}
		}
		public string OldCatalogName
		{
			set{ _oldcatalogname=value;}
			get{return _oldcatalogname;}
		}
		public string NewCatalogName
		{
			set{ _newcatalogname=value;}
			get{return _newcatalogname;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
