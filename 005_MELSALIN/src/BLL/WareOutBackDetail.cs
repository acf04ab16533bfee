using System;
using System.Data;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 销售退货单明细
	/// </summary>
	public class WareOutBackDetail
	{
		private readonly MELSALIN.DAL.WareOutBackDetail dal = new MELSALIN.DAL.WareOutBackDetail();
		public WareOutBackDetail()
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
		public void Add(MELSALIN.Model.WareOutBackDetail model)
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
		#endregion  BasicMethod
	}
}
