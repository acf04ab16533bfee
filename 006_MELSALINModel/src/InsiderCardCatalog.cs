/*
 * Holds one membership-card category as a serializable bag of six read-write properties with no
 * logic; each setter stores its value unchanged and each getter returns it.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:会员卡片类别实体类
	/// </summary>
	[Serializable]
	public class InsiderCardCatalog
	{
		public InsiderCardCatalog()
		{}
		#region Model
		private string _cardcatalogid;
		private string _catalogname;
		private int _lowestintegral;
		private string _discounttype;
		private decimal _discountvalue;
		private string _remark;
		public string CardCatalogID
		{
			set{ _cardcatalogid=value;}
			get{return _cardcatalogid;}
		}
		public string CatalogName
		{
			set{ _catalogname=value;}
			get{return _catalogname;}
		}
		/// <summary>
		/// LowestIntegral is an int with no range check, so a zero or negative threshold is
		/// accepted as given.
		/// </summary>
		public int LowestIntegral
		{
			set{ _lowestintegral=value;}
			get{return _lowestintegral;}
		}
		public string DiscountType
		{
			set{ _discounttype=value;}
			get{return _discounttype;}
		}
		public decimal DiscountValue
		{
			set{ _discountvalue=value;}
			get{return _discountvalue;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
