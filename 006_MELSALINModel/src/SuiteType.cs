/*
 * Holds a suite type's id, shop id and name as serializable string properties; setters store any
 * value unchanged, and a new instance holds nulls.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SuiteType
	{
		#region Model 套系类型表 成员

		private string _suitetypeid; 
		private string _shopid; 
		private string _suitetypename; 

		public string SuiteTypeID
		{
			get{ return _suitetypeid; }
			set{ _suitetypeid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string SuiteTypeName
		{
			get{ return _suitetypename; }
			set{ _suitetypename =value; }
		}

		#endregion
	}
}
