using System;

namespace MELSALIN.Model
{
	/// <summary>
	/// 实体类WareCatalog 。商品类别
	/// </summary>
	[Serializable]
	public class WareCatalog
	{
		public WareCatalog()
		{}
		#region Model
		private string _catalogid;
		private string _catalogname;
		private string _parentid;
		private int _showorder;
		/// <summary>
		/// 类别编号
		/// </summary>
		public string CatalogID
		{
			set{ _catalogid=value;}
			get{return _catalogid;}
		}
		/// <summary>
		/// 类别名称
		/// </summary>
		public string CatalogName
		{
			set{ _catalogname=value;}
			get{return _catalogname;}
		}
		/// <summary>
		/// 上级类别编号,顶层为0
		/// </summary>
		public string ParentID
		{
			set{ _parentid=value;}
			get{return _parentid;}
		}
		/// <summary>
		/// 显示顺序
		/// </summary>
		public int ShowOrder
		{
			set{ _showorder=value;}
			get{return _showorder;}
		}
		#endregion Model

	}
}
