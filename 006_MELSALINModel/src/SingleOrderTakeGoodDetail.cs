/*
 * Holds one line of a pickup as serializable get/set properties, tied to its header only by the
 * ServiceID string.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class SingleOrderTakeGoodDetail
	{
		#region Model 单张订单取货详细表 成员

		private string _id; 
		private string _serviceid; 
		private string _warename; 
		private string _warespec; 
		/// <summary>
		/// WareAmount is an int with no range check, so zero or negative quantities are stored as
		/// given.
		/// </summary>
		private int _wareamount; 
		private string _bornwareid; 

		public string ID
		{
			get{ return _id; }
			set{ _id =value; }
		}

		public string ServiceID
		{
			get{ return _serviceid; }
			set{ _serviceid =value; }
		}

		public string WareName
		{
			get{ return _warename; }
			set{ _warename =value; }
		}

		public string WareSpec
		{
			get{ return _warespec; }
			set{ _warespec =value; }
		}

		public int WareAmount
		{
			get{ return _wareamount; }
			set{ _wareamount =value; }
		}

		public string BornWareID
		{
			get{ return _bornwareid; }
			set{ _bornwareid =value; }
		}

		#endregion
	}
}
