/*
 * Holds a source id, shop id and source name as serializable string properties whose setters store
 * any value, null included, unchanged.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class InsiderSource
	{
		#region Model 会员来源 成员

		private string _sourceID; 
		private string _shopID; 
		private string _sourceName; 

		public string SourceID
		{
			get{ return _sourceID; }
			set{ _sourceID =value; }
		}

		public string ShopID
		{
			get{ return _shopID; }
			set{ _shopID =value; }
		}

		public string SourceName
		{
			get{ return _sourceName; }
			set{ _sourceName =value; }
		}

		#endregion
	}
}
