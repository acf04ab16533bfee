/*
 * Carries one EmployeeDifferCard record as seven settable properties, each storing and returning
 * its own private field unchanged, with no validation and no link between properties.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EmployeeDifferCard:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class EmployeeDifferCard
	{
		/// <summary>
		/// Leaves every string null and MaxHighDicountValue at 0 until assigned.
		/// </summary>
		public EmployeeDifferCard()
		{}
		#region Model
		private string _id;
		private string _shopid;
		private string _cardid;
		private string _cardpwd;
		private string _owncardman;
		private decimal _maxhighdicountvalue;
		private string _remark;
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string ShopID
		{
			set{ _shopid=value;}
			get{return _shopid;}
		}
		public string CardID
		{
			set{ _cardid=value;}
			get{return _cardid;}
		}
		/// <summary>
		/// CardPwd is kept exactly as passed to the setter; this class applies no transformation to
		/// it.
		/// </summary>
		public string CardPwd
		{
			set{ _cardpwd=value;}
			get{return _cardpwd;}
		}
		public string OwnCardMan
		{
			set{ _owncardman=value;}
			get{return _owncardman;}
		}
		public decimal MaxHighDicountValue
		{
			set{ _maxhighdicountvalue=value;}
			get{return _maxhighdicountvalue;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
