using System;
using System.Data;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 采购员
	/// </summary>
	public class WareInMan
	{
		private readonly MELSALIN.DAL.WareInMan dal=new MELSALIN.DAL.WareInMan();
		public WareInMan()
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
		public void Add(MELSALIN.Model.WareInMan model)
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
