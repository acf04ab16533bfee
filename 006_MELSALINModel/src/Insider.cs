/*
 * Holds one Insider record: identifiers, two point totals, contact details in parallel Man and
 * Woman groups, sixteen numbered Member slots, consumption totals, reminder settings and spare Inf
 * fields. Each property is a get/set pair over its own private field that stores and returns the
 * value unchanged. As a result, no total is recalculated and no field is checked against another.
 * CardCatalogName follows the same pattern.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Insider:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class Insider
	{
		/// <summary>
		/// Assigns nothing, so strings start null, the long and int totals and SumConsumeMoney
		/// start at 0, RemindWhether starts false, and BookDate and RemindStart start at
		/// DateTime.MinValue.
		/// </summary>
		public Insider()
		{}
		#region Model
		private string _insiderID;
		private string _shopID;
		private string _cardCatalogID;
		/// <summary>
		/// Current and accumulated points are separate longs, so code that changes one has to set
		/// the other itself if both should move. For example, adding 50 to InsiderCurIntegral
		/// leaves InsiderAddUpIntegral as it was.
		/// </summary>
		private long _insiderCurIntegral;
		private long _insiderAddUpIntegral;
		/// <summary>
		/// BookDate is a value-type DateTime, so it can never be null; an unset date reads
		/// DateTime.MinValue.
		/// </summary>
		private DateTime _bookDate;
		private string _comeSource;
		private string _areaName;
		private string _familyAddress;
		/// <summary>
		/// MarryDate, ManBirthday and WomanBirthday are strings rather than DateTime values, so no
		/// format is enforced and null or empty is possible. Code that compares or sorts them has
		/// to parse them first.
		/// </summary>
		private string _marryDate;
		/// <summary>
		/// The Man and Woman groups mirror each other field for field: name, QQ, phone, MSN,
		/// birthday and email. Any change to one group's shape has to be repeated in the other to
		/// keep them parallel.
		/// </summary>
		private string _manName;
		private string _manQQ;
		private string _manPhone;
		private string _manMSN;
		private string _manBirthday;
		private string _manEmail;
		private string _womanName;
		private string _womanQQ;
		private string _womanPhone;
		private string _womanMSN;
		private string _womanBirthday;
		private string _womanEmail;
		/// <summary>
		/// Member1 to Member16 are sixteen independent string slots with no collection behind them,
		/// so code that walks them has to name each property. Adding a seventeenth slot means
		/// adding a new field and property.
		/// </summary>
		private string _member1;
		private string _member2;
		private string _member3;
		private string _member4;
		private string _member5;
		private string _member6;
		private string _member7;
		private string _member8;
		private string _member9;
		private string _member10;
		private string _member11;
		private string _member12;
		private string _member13;
		private string _member14;
		private string _member15;
		private string _member16;
		/// <summary>
		/// SavePath is stored only as a string; this class does not touch the file system.
		/// </summary>
		private string _savePath;
		private string _commendMan;
        /// <summary>
        /// SumConsumeTime (an int count) and SumConsumeMoney (a decimal amount) are plain stored
        /// values. After a purchase of 300, a caller that held 3 and 900 has to set 4 and 1200
        /// itself.
        /// </summary>
        private int _sumConsumeTime;
		private decimal _sumConsumeMoney;
		private string _remark;
		/// <summary>
		/// RemindWhether, RemindYear and RemindStart are stored independently, and nothing here
		/// ties RemindYear or RemindStart to whether RemindWhether is true.
		/// </summary>
		private bool _remindWhether;
		private int _remindYear;
		private DateTime _remindStart;
		/// <summary>
		/// Inf1 to Inf4 are generic string slots with no type or meaning given in this class.
		/// </summary>
		private string _inf1;
		private string _inf2;
		private string _inf3;
		private string _inf4;
		public string InsiderID
		{
			set{ _insiderID=value;}
			get{return _insiderID;}
		}
		public string ShopID
		{
			set{ _shopID=value;}
			get{return _shopID;}
		}
		public string CardCatalogID
		{
			set{ _cardCatalogID=value;}
			get{return _cardCatalogID;}
		}
		public long InsiderCurIntegral
		{
			set{ _insiderCurIntegral=value;}
			get{return _insiderCurIntegral;}
		}
		public long InsiderAddUpIntegral
		{
			set{ _insiderAddUpIntegral=value;}
			get{return _insiderAddUpIntegral;}
		}
		public DateTime BookDate
		{
			set{ _bookDate=value;}
			get{return _bookDate;}
		}
		public string ComeSource
		{
			set{ _comeSource=value;}
			get{return _comeSource;}
		}
		public string AreaName
		{
			set{ _areaName=value;}
			get{return _areaName;}
		}
		public string FamilyAddress
		{
			set{ _familyAddress=value;}
			get{return _familyAddress;}
		}
		public string MarryDate
		{
			set{ _marryDate=value;}
			get{return _marryDate;}
		}
		public string ManName
		{
			set{ _manName=value;}
			get{return _manName;}
		}
		public string ManQQ
		{
			set{ _manQQ=value;}
			get{return _manQQ;}
		}
		public string ManPhone
		{
			set{ _manPhone=value;}
			get{return _manPhone;}
		}
		public string ManMSN
		{
			set{ _manMSN=value;}
			get{return _manMSN;}
		}
		public string ManBirthday
		{
			set{ _manBirthday=value;}
			get{return _manBirthday;}
		}
		public string ManEmail
		{
			set{ _manEmail=value;}
			get{return _manEmail;}
		}
		public string WomanName
		{
			set{ _womanName=value;}
			get{return _womanName;}
		}
		public string WomanQQ
		{
			set{ _womanQQ=value;}
			get{return _womanQQ;}
		}
		public string WomanPhone
		{
			set{ _womanPhone=value;}
			get{return _womanPhone;}
		}
		public string WomanMSN
		{
			set{ _womanMSN=value;}
			get{return _womanMSN;}
		}
		public string WomanBirthday
		{
			set{ _womanBirthday=value;}
			get{return _womanBirthday;}
		}
		public string WomanEmail
		{
			set{ _womanEmail=value;}
			get{return _womanEmail;}
		}
		public string Member1
		{
			set{ _member1=value;}
			get{return _member1;}
		}
		public string Member2
		{
			set{ _member2=value;}
			get{return _member2;}
		}
		public string Member3
		{
			set{ _member3=value;}
			get{return _member3;}
		}
		public string Member4
		{
			set{ _member4=value;}
			get{return _member4;}
		}
		public string Member5
		{
			set{ _member5=value;}
			get{return _member5;}
		}
		public string Member6
		{
			set{ _member6=value;}
			get{return _member6;}
		}
		public string Member7
		{
			set{ _member7=value;}
			get{return _member7;}
		}
		public string Member8
		{
			set{ _member8=value;}
			get{return _member8;}
		}
		public string Member9
		{
			set{ _member9=value;}
			get{return _member9;}
		}
		public string Member10
		{
			set{ _member10=value;}
			get{return _member10;}
		}
		public string Member11
		{
			set{ _member11=value;}
			get{return _member11;}
		}
		public string Member12
		{
			set{ _member12=value;}
			get{return _member12;}
		}
		public string Member13
		{
			set{ _member13=value;}
			get{return _member13;}
		}
		public string Member14
		{
			set{ _member14=value;}
			get{return _member14;}
		}
		public string Member15
		{
			set{ _member15=value;}
			get{return _member15;}
		}
		public string Member16
		{
			set{ _member16=value;}
			get{return _member16;}
		}
		public string SavePath
		{
			set{ _savePath=value;}
			get{return _savePath;}
		}
		public string CommendMan
		{
			set{ _commendMan=value;}
			get{return _commendMan;}
		}
		public int SumConsumeTime
		{
			set{ _sumConsumeTime=value;}
			get{return _sumConsumeTime;}
		}
		public decimal SumConsumeMoney
		{
			set{ _sumConsumeMoney=value;}
			get{return _sumConsumeMoney;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public bool RemindWhether
		{
			set{ _remindWhether=value;}
			get{return _remindWhether;}
		}
		public int RemindYear
		{
			set{ _remindYear=value;}
			get{return _remindYear;}
		}
		public DateTime RemindStart
		{
			set{ _remindStart=value;}
			get{return _remindStart;}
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
       
        /// <summary>
        /// 非数据字段(卡类编号对应的名称，客户状态是普通会员显示为"")
        /// </summary>
        private string _cardcatalogname;
        /// <summary>
        /// CardCatalogName is declared after the Inf fields but behaves like every other property,
        /// storing the assigned string and starting as null.
        /// </summary>
        public string CardCatalogName
        {
            set { _cardcatalogname = value; }
            get { return _cardcatalogname; }
        }
		#endregion Model

	}
}
