/*
 * Pairs a user id with a purview id plus a remark; the class only holds the link and neither
 * checks nor removes duplicate pairs.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class UserPurview
	{
		#region Model 权限用户表 成员

		private string _userid; 
		private string _purviewid; 
		private string _remark; 

		public string UserID
		{
			get{ return _userid; }
			set{ _userid =value; }
		}

		public string PurviewID
		{
			get{ return _purviewid; }
			set{ _purviewid =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		#endregion
	}
}
