using System;
using System.Data;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 采购单
	/// </summary>
	public class WareIn
	{
		private readonly MELSALIN.DAL.WareIn dal = new MELSALIN.DAL.WareIn();
		public WareIn()
		{}
		#region  BasicMethod
		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string OrderID)
		{
			return dal.Exists(OrderID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareIn model)
		{
			dal.Add(model);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareIn model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareIn GetModel(string OrderID)
		{
			return dal.GetModel(OrderID);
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
