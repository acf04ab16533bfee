using System;
using System.Data;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 销售员
	/// </summary>
	public class WareOutMan
	{
		private readonly MELSALIN.DAL.WareOutMan dal=new MELSALIN.DAL.WareOutMan();
		public WareOutMan()
		{}
		#region  BasicMethod
		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxId()
		{
			return dal.GetMaxId();
		}
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareOutMan model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ID)
		{
			dal.Delete(ID);
		}
		/// <summary>
		/// 获得数据列表(ID,ManName)
		/// </summary>
		public DataSet GetAllList()
		{
			return dal.GetList();
		}
		#endregion  BasicMethod
	}
}
