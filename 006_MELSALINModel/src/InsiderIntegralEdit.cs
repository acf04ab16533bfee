/*
 * Records one points adjustment for a member as serializable get/set properties, storing each
 * value exactly as set with no checks.
 */
namespace MELSALIN.Model
{
	using System;
		
	[Serializable]
	public class InsiderIntegralEdit
	{
		#region Model 会员资料_积分调整表 成员

		private string _editid; 
		private string _shopid; 
		private string _insiderid; 
		private DateTime _editdate; 
		private string _dealman; 
		/// <summary>
		/// InsiderName1 and InsiderName2 are text held separately from InsiderID; changing the ID
		/// does not refresh them.
		/// </summary>
		private string _insidername1; 
		private string _insidername2; 
		/// <summary>
		/// AddIntegral is a signed int, so a negative value can be stored; the class applies no
		/// sign or range rule.
		/// </summary>
		private int _addintegral; 
		private string _remark; 

		public string EditID
		{
			get{ return _editid; }
			set{ _editid =value; }
		}

		public string ShopID
		{
			get{ return _shopid; }
			set{ _shopid =value; }
		}

		public string InsiderID
		{
			get{ return _insiderid; }
			set{ _insiderid =value; }
		}

		public DateTime EditDate
		{
			get{ return _editdate; }
			set{ _editdate =value; }
		}

		public string DealMan
		{
			get{ return _dealman; }
			set{ _dealman =value; }
		}

		public string InsiderName1
		{
			get{ return _insidername1; }
			set{ _insidername1 =value; }
		}

		public string InsiderName2
		{
			get{ return _insidername2; }
			set{ _insidername2 =value; }
		}

		public int AddIntegral
		{
			get{ return _addintegral; }
			set{ _addintegral =value; }
		}

		public string Remark
		{
			get{ return _remark; }
			set{ _remark =value; }
		}

		#endregion
	}
}
