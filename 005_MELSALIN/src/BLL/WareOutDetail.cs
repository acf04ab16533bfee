using System;
using System.Data;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 销售单明细
	/// </summary>
	public class WareOutDetail
	{
		private readonly MELSALIN.DAL.WareOutDetail dal = new MELSALIN.DAL.WareOutDetail();
		public WareOutDetail()
		{}
		#region  BasicMethod
		/// <summary>
		/// 得到一个新的明细ID
		/// </summary>
		public string GetMaxId()
		{
			return dal.GetMaxId();
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareOutDetail model)
		{
			dal.Add(model);
		}

		/// <summary>
		/// 删除一张单据的全部明细
		/// </summary>
		public void DeleteOrder(string OrderID)
		{
			dal.DeleteOrder(OrderID);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}

		/// <summary>
		/// 获得统计报表
		/// </summary>
		public DataSet GetWareOutDetailReport(DateTime SmallDate,DateTime LargeDate)
		{
			return dal.GetWareOutDetailReport(SmallDate,LargeDate);
		}
		#endregion  BasicMethod
	}
}
