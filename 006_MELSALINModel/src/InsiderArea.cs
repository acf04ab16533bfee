/*
 * Holds an area id, shop id and area name as serializable string properties that store whatever
 * they are given, null included.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class InsiderArea
	{
		#region Model 会员地区 成员

		private string _areaid; 
		private string _shopid; 
		private string _areaname; 

		public string AreaID
		{
			get{ return _areaid; }
			set{ _areaid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string AreaName
		{
			get{ return _areaname; }
			set{ _areaname =value; }
		}

		#endregion
	}
}
