/*
 * Holds one flattened row that combines shop, couple contact, customer and suite names with
 * marking and editing descriptions, as serializable get/set properties with no logic. Its private
 * fields use PascalCase after the underscore, unlike the lowercase fields of the other model
 * classes; with [Serializable], those names are what binary formatters write, so renaming them
 * changes the serialized form. Values are copies held here, so edits reach no other object.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class ViewSuiteOrderMarkNode
	{
		#region Model 视图_套系订单_标记点 成员

		private string _ServiceID; 
		private string _OrderID; 
		private string _ShopID; 
		private string _ShopName; 
		/// <summary>
		/// ManName, WomanName, ManPhone and WomanPhone sit alongside CustomerName1 and
		/// CustomerName2; the class does not keep the two name pairs in agreement.
		/// </summary>
		private string _ManName; 
		private string _WomanName; 
		private string _ManPhone; 
		private string _WomanPhone; 
		private bool _WhetherInsider; 
		private string _CustomerID; 
		private string _CustomerName1; 
		private string _CustomerName2; 
		private string _SuiteName; 
		private string _MarkNeedDesc; 
		private string _EditPicDesc; 
		/// <summary>
		/// WhetherAgreeRotate and WhetherAgreeCut default to false, so a row never populated reads
		/// false for both.
		/// </summary>
		private bool _WhetherAgreeRotate; 
		private bool _WhetherAgreeCut; 
		private string _CopyRight; 
		private string _UpAddress; 
		private bool _WhetherOver; 
		/// <summary>
		/// TakeGoodDate is a string, not a DateTime, so an unset value is null rather than
		/// DateTime.MinValue and no date format is checked.
		/// </summary>
		private string _TakeGoodDate; 
		public string ServiceID
		{
			get{ return _ServiceID; }
			set{ _ServiceID =value; }
		}

		public string OrderID
		{
			get{ return _OrderID; }
			set{ _OrderID =value; }
		}

		public string ShopID
		{
			get{ return _ShopID; }
			set{ _ShopID =value; }
		}

		public string ShopName
		{
			get{ return _ShopName; }
			set{ _ShopName =value; }
		}

		public string ManName
		{
			get{ return _ManName; }
			set{ _ManName =value; }
		}

		public string WomanName
		{
			get{ return _WomanName; }
			set{ _WomanName =value; }
		}

		public string ManPhone
		{
			get{ return _ManPhone; }
			set{ _ManPhone =value; }
		}

		public string WomanPhone
		{
			get{ return _WomanPhone; }
			set{ _WomanPhone =value; }
		}

		public bool WhetherInsider
		{
			get{ return _WhetherInsider; }
			set{ _WhetherInsider =value; }
		}

		public string CustomerID
		{
			get{ return _CustomerID; }
			set{ _CustomerID =value; }
		}

		public string CustomerName1
		{
			get{ return _CustomerName1; }
			set{ _CustomerName1 =value; }
		}

		public string CustomerName2
		{
			get{ return _CustomerName2; }
			set{ _CustomerName2 =value; }
		}

		public string SuiteName
		{
			get{ return _SuiteName; }
			set{ _SuiteName =value; }
		}

		public string MarkNeedDesc
		{
			get{ return _MarkNeedDesc; }
			set{ _MarkNeedDesc =value; }
		}

		public string EditPicDesc
		{
			get{ return _EditPicDesc; }
			set{ _EditPicDesc =value; }
		}

		public bool WhetherAgreeRotate
		{
			get{ return _WhetherAgreeRotate; }
			set{ _WhetherAgreeRotate =value; }
		}

		public bool WhetherAgreeCut
		{
			get{ return _WhetherAgreeCut; }
			set{ _WhetherAgreeCut =value; }
		}

		public string CopyRight
		{
			get{ return _CopyRight; }
			set{ _CopyRight =value; }
		}

		public string UpAddress
		{
			get{ return _UpAddress; }
			set{ _UpAddress =value; }
		}

		public bool WhetherOver
		{
			get{ return _WhetherOver; }
			set{ _WhetherOver =value; }
		}

		public string TakeGoodDate
		{
			get{ return _TakeGoodDate; }
			set{ _TakeGoodDate =value; }
		}

		#endregion
	}
}
