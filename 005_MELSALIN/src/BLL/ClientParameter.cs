/*
 * Business layer for client registration records, keyed by the machine's ComputerID. Each method
 * forwards one call to a private data-layer object and returns its result unchanged.
 */
using System;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 客户端注册信息
	/// </summary>
	public class ClientParameter
	{
		private readonly MELSALIN.DAL.ClientParameter dal=new MELSALIN.DAL.ClientParameter();
		public ClientParameter()
		{}
		#region  BasicMethod
		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.ClientParameter model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(string ComputerID)
		{
			// Removes the record for that machine ID; what happens when no record matches is
			// decided by the data layer.
			dal.Delete(ComputerID);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.ClientParameter GetModel(string ComputerID)
		{
			return dal.GetModel(ComputerID);
		}
		#endregion  BasicMethod
	}
}
