using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// Purview 
	/// </summary>
	[Serializable]
	public class Purview
	{
		#region Model
		/// <summary>
		/// Permission key plus a free-text note; nothing here links it to users.
		/// </summary>
		private string _purviewid;
		private string _remark;
		/// <summary>
		/// 权限ID
		/// </summary>
		public string PurviewID
		{
			set{ _purviewid=value;}
			get{return _purviewid;}
		}
		/// <summary>
		/// 备注
		/// </summary>
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		#endregion Model

	}
}
