using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类PayType 。结算方式
	/// </summary>
	[Serializable]
	public class PayType
	{
		public PayType()
		{}
		#region Model
		private string _id;
		private string _paytypename;
		/// <summary>
		/// ID
		/// </summary>
		public string ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 结算方式名称
		/// </summary>
		public string PayTypeName
		{
			set{ _paytypename=value;}
			get{return _paytypename;}
		}
		#endregion Model

	}
}
