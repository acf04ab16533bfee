using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类WareInMan 。采购员
	/// </summary>
	[Serializable]
	public class WareInMan
	{
		public WareInMan()
		{}
		#region Model
		private string _id;
		private string _manname;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 姓名
		/// </summary>
		public string ManName
		{
			set{ _manname=value;}
			get{return _manname;}
		}
		#endregion Model

	}
}
