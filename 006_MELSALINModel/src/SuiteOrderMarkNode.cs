/*
 * Holds one SuiteOrderMarkNode record for a ServiceID and OrderID. It gathers customer names and
 * phones, suite and shop, dates, staff strings, description texts, two bool flags and five spare
 * Inf fields. All dates and OweMoney are held as text with no parsing, and each property stores
 * and returns its field unchanged.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// SuiteOrderMarkNode:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class SuiteOrderMarkNode
	{
		public SuiteOrderMarkNode()
		{}
		#region Model
		private string _serviceid;
		private string _orderid;
		/// <summary>
		/// ManName, WomanName, ManPhone, WomanPhone and MarryDate repeat fields that Insider also
		/// carries. This class keeps its own copies, so an Insider change is not reflected here
		/// unless a caller copies it.
		/// </summary>
		private string _manname;
		private string _womanname;
		private string _manphone;
		private string _womanphone;
		private string _marrydate;
		/// <summary>
		/// SuiteName is a string copy rather than a SuiteID, so renaming a Suite leaves this value
		/// as it was.
		/// </summary>
		private string _suitename;
		private string _customershop;
		/// <summary>
		/// FinalTypeOrEmail is one string slot, and the class does not record which kind of value
		/// it holds.
		/// </summary>
		private string _finaltypeoremail;
		private string _familyaddress;
		/// <summary>
		/// OweMoney is a string rather than a decimal, so arithmetic needs parsing first. For
		/// example, "150.50" parses to 150.50m, while an empty or non-numeric value makes
		/// decimal.Parse throw.
		/// </summary>
		private string _owemoney;
		/// <summary>
		/// ShootDate, ChooseDate, FinalDate and TakeGoodDate are strings, unlike
		/// SuiteOrderFinal.FinalDate, which is a DateTime. Their order is not checked, and a string
		/// sort compares characters rather than dates.
		/// </summary>
		private string _shootdate;
		private string _choosedate;
		private string _finaldate;
		private string _takegooddate;
		private string _upaddress;
		/// <summary>
		/// ChooseMan, ShootMan and ShootHelpMan are plain strings, not links to Employee records.
		/// </summary>
		private string _chooseman;
		private string _shootman;
		private string _shoothelpman;
		private string _copyright;
		/// <summary>
		/// PresentDesc, MarkNeedDesc and EditPicDesc are free text with no length limit in this
		/// class.
		/// </summary>
		private string _presentdesc;
		private string _markneeddesc;
		private string _editpicdesc;
		/// <summary>
		/// WhetherAgreeRotate and WhetherAgreeCut default to false, so a record whose flags were
		/// never set reads as not agreeing.
		/// </summary>
		private bool _whetheragreerotate;
		private bool _whetheragreecut;
		/// <summary>
		/// Inf1 to Inf5 are untyped spare strings.
		/// </summary>
		private string _inf1;
		private string _inf2;
		private string _inf3;
		private string _inf4;
		private string _inf5;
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
		public string ManName
		{
			set{ _manname=value;}
			get{return _manname;}
		}
		public string WomanName
		{
			set{ _womanname=value;}
			get{return _womanname;}
		}
		public string ManPhone
		{
			set{ _manphone=value;}
			get{return _manphone;}
		}
		public string WomanPhone
		{
			set{ _womanphone=value;}
			get{return _womanphone;}
		}
		public string MarryDate
		{
			set{ _marrydate=value;}
			get{return _marrydate;}
		}
		public string SuiteName
		{
			set{ _suitename=value;}
			get{return _suitename;}
		}
		public string CustomerShop
		{
			set{ _customershop=value;}
			get{return _customershop;}
		}
		public string FinalTypeOrEmail
		{
			set{ _finaltypeoremail=value;}
			get{return _finaltypeoremail;}
		}
		public string FamilyAddress
		{
			set{ _familyaddress=value;}
			get{return _familyaddress;}
		}
		public string OweMoney
		{
			set{ _owemoney=value;}
			get{return _owemoney;}
		}
		public string ShootDate
		{
			set{ _shootdate=value;}
			get{return _shootdate;}
		}
		public string ChooseDate
		{
			set{ _choosedate=value;}
			get{return _choosedate;}
		}
		public string FinalDate
		{
			set{ _finaldate=value;}
			get{return _finaldate;}
		}
		public string TakeGoodDate
		{
			set{ _takegooddate=value;}
			get{return _takegooddate;}
		}
		public string UpAddress
		{
			set{ _upaddress=value;}
			get{return _upaddress;}
		}
		public string ChooseMan
		{
			set{ _chooseman=value;}
			get{return _chooseman;}
		}
		public string ShootMan
		{
			set{ _shootman=value;}
			get{return _shootman;}
		}
		public string ShootHelpMan
		{
			set{ _shoothelpman=value;}
			get{return _shoothelpman;}
		}
		public string CopyRight
		{
			set{ _copyright=value;}
			get{return _copyright;}
		}
		public string PresentDesc
		{
			set{ _presentdesc=value;}
			get{return _presentdesc;}
		}
		public string MarkNeedDesc
		{
			set{ _markneeddesc=value;}
			get{return _markneeddesc;}
		}
		public string EditPicDesc
		{
			set{ _editpicdesc=value;}
			get{return _editpicdesc;}
		}
		public bool WhetherAgreeRotate
		{
			set{ _whetheragreerotate=value;}
			get{return _whetheragreerotate;}
		}
		public bool WhetherAgreeCut
		{
			set{ _whetheragreecut=value;}
			get{return _whetheragreecut;}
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
		public string Inf3
		{
			set{ _inf3=value;}
			get{return _inf3;}
		}
		public string Inf4
		{
			set{ _inf4=value;}
			get{return _inf4;}
		}
		public string Inf5
		{
			set{ _inf5=value;}
			get{return _inf5;}
		}
		#endregion Model

	}
}
