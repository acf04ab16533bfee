using System;
using System.Data;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 采购退货单
	/// </summary>
	public class WareInBack
	{
		private readonly MELSALIN.DAL.WareInBack dal = new MELSALIN.DAL.WareInBack();
		public WareInBack()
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
		public void Add(MELSALIN.Model.WareInBack model)
		{
			dal.Add(model);
		}

		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareInBack model)
		{
			dal.Update(model);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareInBack GetModel(string OrderID)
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
