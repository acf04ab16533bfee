/*
 * Holds an id, shop id and name as three serializable string properties whose setters store any
 * value, null included, unchanged.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class FinalType
	{
		#region Model 终款类型表 成员

		private string _finaltypeid; 
		private string _shopid; 
		private string _finaltypename; 

		public string FinalTypeID
		{
			get{ return _finaltypeid; }
			set{ _finaltypeid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string FinalTypeName
		{
			get{ return _finaltypename; }
			set{ _finaltypename =value; }
		}

		#endregion
	}
}
