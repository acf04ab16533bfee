/*
 * Holds one SuiteOrderFinal record keyed by ServiceID and OrderID. It carries a SerialNumber,
 * money fields, FinalMan and FinalDate, four int counts, TakeGoodType, a byte array EditPhotoDoc
 * and spare strings. Each property is a plain get/set over its own field, so counts and money are
 * stored exactly as the caller computed them.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderFinal:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SuiteOrderFinal
	{
		public SuiteOrderFinal()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		/// <summary>
		/// SerialNumber starts at 0, and nothing here assigns or increments it.
		/// </summary>
		private int _serialnumber;
		/// <summary>
		/// FinalShouldMoney, ThisFreeMoney and ThisCostMoney are independent decimals, and none is
		/// derived from the others.
		/// </summary>
		private decimal _finalshouldmoney;
		private decimal _thisfreemoney;
		private decimal _thiscostmoney;
		private string _finalman;
		private DateTime _finaldate;
		private int _paynegative;
		/// <summary>
		/// PayNegative, InAlifmNegative, PayPhoto and InAlbumPhoto are separate ints, and no
		/// relation between a paid count and an in-album count is enforced.
		/// </summary>
		private int _inalifmnegative;
		private int _payphoto;
		private int _inalbumphoto;
		private string _inf3;
		private string _takegoodtype;
		/// <summary>
		/// EditPhotoDoc keeps the array reference it is given, so later writes to that array
		/// through another reference show through this property. It starts null.
		/// </summary>
		private byte[] _editphotodoc;
		private string _inf1;
		private string _inf2;
		private string _remark;
		public string ServiceID
		{
			set{ _serviceid=value;}
			get{return _serviceid;}
		}
		public string OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		public int SerialNumber
		{
			set{ _serialnumber=value;}
			get{return _serialnumber;}
		}
		public decimal FinalShouldMoney
		{
			set{ _finalshouldmoney=value;}
			get{return _finalshouldmoney;}
		}
		public decimal ThisFreeMoney
		{
			set{ _thisfreemoney=value;}
			get{return _thisfreemoney;}
		}
		public decimal ThisCostMoney
		{
			set{ _thiscostmoney=value;}
			get{return _thiscostmoney;}
		}
		public string FinalMan
		{
			set{ _finalman=value;}
			get{return _finalman;}
		}
		public DateTime FinalDate
		{
			set{ _finaldate=value;}
			get{return _finaldate;}
		}
		public int PayNegative
		{
			set{ _paynegative=value;}
			get{return _paynegative;}
		}
		public int InAlifmNegative
		{
			set{ _inalifmnegative=value;}
			get{return _inalifmnegative;}
		}
		public int PayPhoto
		{
			set{ _payphoto=value;}
			get{return _payphoto;}
		}
		public int InAlbumPhoto
		{
			set{ _inalbumphoto=value;}
			get{return _inalbumphoto;}
		}
		public string Inf3
		{
			set{ _inf3=value;}
			get{return _inf3;}
		}
		public string TakeGoodType
		{
			set{ _takegoodtype=value;}
			get{return _takegoodtype;}
		}
		public byte[] EditPhotoDoc
		{
			set{ _editphotodoc=value;}
			get{return _editphotodoc;}
		}
		public string Inf1
		{
			set{ _inf1=value;}
			get{return _inf1;}
		}
		public string Inf2
		{
			set{ _inf2=value;}
			get{return _inf2;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
