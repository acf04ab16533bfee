using System;
using System.Data;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 销售退货单
	/// </summary>
	public class WareOutBack
	{
		private readonly MELSALIN.DAL.WareOutBack dal = new MELSALIN.DAL.WareOutBack();
		public WareOutBack()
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
		public void Add(MELSALIN.Model.WareOutBack model)
		{
			dal.Add(model);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareOutBack model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareOutBack GetModel(string OrderID)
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
