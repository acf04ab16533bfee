/*
 * Holds one ware type entry of a shop that names a parent entry by ParentID, as serializable
 * get/set properties.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class WareType
	{
		#region Model 商品类型表 成员

		private string _waretypeid; 
		private string _shopid; 
		/// <summary>
		/// ParentID is only a string; nothing here checks that it names an existing WareTypeID or
		/// stops an entry naming itself, and OrderIndex defaults to 0.
		/// </summary>
		private string _parentid; 
		private string _waretypename; 
		private int _orderindex; 

		public string WareTypeID
		{
			get{ return _waretypeid; }
			set{ _waretypeid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string ParentID
		{
			get{ return _parentid; }
			set{ _parentid =value; }
		}

		public string WareTypeName
		{
			get{ return _waretypename; }
			set{ _waretypename =value; }
		}

		public int OrderIndex
		{
			get{ return _orderindex; }
			set{ _orderindex =value; }
		}

		#endregion
	}
}
