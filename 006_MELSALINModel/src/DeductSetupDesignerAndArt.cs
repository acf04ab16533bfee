/*
 * Holds one deduction setting as plain values keyed by DeductID and ShopID. The setters store
 * whatever they receive without range or null checks, so any rule on HeadshipType or on the two
 * decimal amounts is up to the caller.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// DeductSetupDesignerAndArt 
	/// </summary>
	[Serializable]
	public class DeductSetupDesignerAndArt
	{
		#region Model
		private string _deductid;
		private string _shopid;
		private string _headshiptype;
		/// <summary>
		/// PicOrAlbumSize is a decimal, so a count reads back exactly as it was set. It reads 0
		/// until it is assigned.
		/// </summary>
		private decimal _picoralbumsize;
		private decimal _deductvalue;
		/// <summary>
		/// 提成方案ID
		/// </summary>
		public string DeductID
		{
			set{ _deductid=value;}
			get{return _deductid;}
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
		/// 职位类型
		/// </summary>
		public string HeadshipType
		{
			set{ _headshiptype=value;}
			get{return _headshiptype;}
		}
		/// <summary>
		/// 像册或张数
		/// </summary>
		public decimal PicOrAlbumSize
		{
			set{ _picoralbumsize=value;}
			get{return _picoralbumsize;}
		}
		/// <summary>
		/// 扣除值
		/// </summary>
		public decimal DeductValue
		{
			set{ _deductvalue=value;}
			get{return _deductvalue;}
		}
		#endregion Model

	}
}
