using System;


namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类WareOutMan 。(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class WareOutMan
	{
		public WareOutMan()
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
		/// ManName
		/// </summary>
		public string ManName
		{
			set{ _manname=value;}
			get{return _manname;}
		}
		#endregion Model

	}
}
