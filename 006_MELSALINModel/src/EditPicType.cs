/*
 * Carries one edit-picture type as three strings: an ID, its shop and its name. All three start as
 * null, and the properties store and return them unchanged.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EditPicType 
	/// </summary>
	[Serializable]
	public class EditPicType
	{
		#region Model
		/// <summary>
		/// Under [Serializable], these private fields are what gets serialized, so renaming them
		/// changes the stored form.
		/// </summary>
		private string _editpictypeid;
		private string _shopid;
		private string _editpictypename;
		/// <summary>
		/// 修图类型ID
		/// </summary>
		public string EditPicTypeID
		{
			set{ _editpictypeid=value;}
			get{return _editpictypeid;}
		}
		/// <summary>
		/// 分店ID
		/// </summary>
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		/// <summary>
		/// 类型名称
		/// </summary>
		public string EditPicTypeName
		{
			set{ _editpictypename=value;}
			get{return _editpictypename;}
		}
		#endregion Model

	}
}
