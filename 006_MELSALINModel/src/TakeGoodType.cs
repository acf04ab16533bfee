/*
 * Names one take-good type for a shop with an ID, a shop ID and a name. All three are plain
 * strings that start as null and are stored unchanged, and the class has no other behaviour.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// TakeGoodType 
	/// </summary>
	[Serializable]
	public class TakeGoodType
	{
		#region Model
		private string _taketypeid;
		private string _shopid;
		private string _taketypename;
		/// <summary>
		/// 拍摄类型ID
		/// </summary>
		public string TakeTypeID
		{
			set{ _taketypeid=value;}
			get{return _taketypeid;}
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
		public string TakeTypeName
		{
			set{ _taketypename=value;}
			get{return _taketypename;}
		}
		#endregion Model

	}
}
