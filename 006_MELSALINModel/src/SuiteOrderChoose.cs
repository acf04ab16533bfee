/*
 * Holds one photo-selection record for an order as a serializable bag of eighteen read-write
 * properties, each storing and returning its field unchanged. Money amounts are decimals, the
 * negative and photo counts are ints, and EditPhotoDoc holds raw file bytes. The encoded lists in
 * Inf3 and FinalType are kept as strings and never parsed here.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// 数据库表:套系订单选片情况实体类
	/// </summary>
	[Serializable]
	public class SuiteOrderChoose
	{
		public SuiteOrderChoose()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		private int _serialnumber;
		private decimal _chooseshouldmoney;
		private decimal _thisfreemoney;
		private decimal _thiscostmoney;
		private string _chooseman;
		private DateTime _choosedate;
		private int _paynegative;
		private int _inalifmnegative;
		private int _payphoto;
		private int _inalbumphoto;
		private string _Inf3;
		private string _finaltype;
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
		/// <summary>
		/// ChooseShouldMoney, ThisFreeMoney and ThisCostMoney are stored independently, and no
		/// relation among them is enforced or computed.
		/// </summary>
		public decimal ChooseShouldMoney
		{
			set{ _chooseshouldmoney=value;}
			get{return _chooseshouldmoney;}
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
		public string ChooseMan
		{
			set{ _chooseman=value;}
			get{return _chooseman;}
		}
		public DateTime ChooseDate
		{
			set{ _choosedate=value;}
			get{return _choosedate;}
		}
		/// <summary>
		/// PayNegative, InAlifmNegative, PayPhoto and InAlbumPhoto are separate ints, with no check
		/// that one count stays within another.
		/// </summary>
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
		/// <summary>
		/// 调试图片停页(页码)，入册图片停页(页码)格式如下：[相片序号#停页页码,相片序号#停页页码...]
		/// </summary>
		public string Inf3
		{
			// The setter does not validate the bracketed list format described above, so a
			// malformed string is stored as given.
			set{ _Inf3=value;}
			get{return _Inf3;}
		}
		/// <summary>
		/// 终稿底片情况：角底打标记(无常规角底片/包含常规角度底片) 0-NO 1-YES、是否留常规有色照片 0-NO 1-YES、签名版本(无签条 /第一签/第二签/全一签)
		/// </summary>
		public string FinalType
		{
			set{ _finaltype=value;}
			get{return _finaltype;}
		}
		/// <summary>
		/// 调试图片文件
		/// </summary>
		public byte[] EditPhotoDoc
		{
			// The array reference is stored as passed, so later changes the caller makes to the
			// same array show through this property.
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
