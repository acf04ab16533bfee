/*
 * Describes one wage item of a shop by ID and name, plus a delete flag. The flag is only stored
 * here, and this class does nothing to block a delete, so callers must read it themselves.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// EmployeeWageItem 
	/// </summary>
	[Serializable]
	public class EmployeeWageItem
	{
		#region Model
		private string _wageitemid;
		private string _shopid;
		private string _wageitemname;
		/// <summary>
		/// Reads false until it is set.
		/// </summary>
		private bool _whetherallowdelete;
		/// <summary>
		/// 薪资项目ID
		/// </summary>
		public string WageItemID
		{
			set{ _wageitemid=value;}
			get{return _wageitemid;}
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
		/// 项目名称
		/// </summary>
		public string WageItemName
		{
			set{ _wageitemname=value;}
			get{return _wageitemname;}
		}
		/// <summary>
		/// 是否允许删除
		/// </summary>
		public bool WhetherAllowDelete
		{
			set{ _whetherallowdelete=value;}
			get{return _whetherallowdelete;}
		}
		#endregion Model

	}
}
