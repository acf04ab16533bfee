/*
 * Business layer for ware categories kept as a tree through ParentID, where "0" marks the top.
 * Delete refuses a category that still holds wares. GetCatalogPath climbs from a category to the
 * top and builds its full name.
 */
using System;
using System.Data;
using MELSALIN.Model;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 商品类别
	/// </summary>
	public class WareCatalog
	{
		private readonly MELSALIN.DAL.WareCatalog dal=new MELSALIN.DAL.WareCatalog();
		public WareCatalog()
		{}
		#region  BasicMethod
		/// <summary>
		/// 得到最大ID
		/// </summary>
		public string GetMaxID()
		{
			return dal.GetMaxId();
		}
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.WareCatalog model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.WareCatalog model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据,该类别下有商品时不删除并返回 false
		/// </summary>
		public bool Delete(string CatalogID)
		{
			// A category that still holds wares is kept, and false is returned.
			if (dal.ExistsWare(CatalogID))
			{
				return false;
			}
			dal.Delete(CatalogID);
			return true;
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.WareCatalog GetModel(string CatalogID)
		{
			return dal.GetModel(CatalogID);
		}
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetAllList()
		{
			return dal.GetList("");
		}
		/// <summary>
		/// 类别的完整路径,从顶层类别起以 / 分隔,如 "食品/饮料"
		/// </summary>
		public string GetCatalogPath(string CatalogID)
		{
			string path = "";
			MELSALIN.Model.WareCatalog model = dal.GetModel(CatalogID);
			// Climbs through the parents and puts each name in front: 饮料 whose parent is 食品
			// (ParentID "0") gives 食品/饮料; an unknown ID gives an empty string.
			while (model != null)
			{
				path = path == "" ? model.CatalogName.Trim() : model.CatalogName.Trim() + "/" + path;
				// ParentID "0" ends the climb; a parent that cannot be found also ends it when
				// GetModel returns null.
				model = model.ParentID.Trim() == "0" ? null : dal.GetModel(model.ParentID.Trim());
			}
			return path;
		}
		#endregion  BasicMethod
	}
}
