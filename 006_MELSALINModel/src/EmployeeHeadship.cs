/*
 * Holds one position entry of a shop as serializable get/set properties with no checks.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class EmployeeHeadship
	{
		#region Model 员工职务表 成员

		private string _headshipid; 
		private string _shopid; 
		private string _headshipname; 
		private bool _whetherallowdelete; 

		public string HeadshipID
		{
			get{ return _headshipid; }
			set{ _headshipid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string HeadshipName
		{
			get{ return _headshipname; }
			set{ _headshipname =value; }
		}

		/// <summary>
		/// WhetherAllowDelete is only stored here; nothing in this class blocks a deletion, and a
		/// new instance defaults to false.
		/// </summary>
		public bool WhetherAllowDelete
		{
			get{ return _whetherallowdelete; }
			set{ _whetherallowdelete =value; }
		}

		#endregion
	}
}
