/*
 * Business layer for supplier payment records. Each method forwards one call to a private
 * data-layer ProvideMoney object and returns its result as it comes. GetMaxID maps onto the data
 * layer's GetMaxId.
 */
using System.Data;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.DAL;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 供应商往来款
	/// </summary>
	public class ProvideMoney
	{
		private readonly MELSALIN.DAL.ProvideMoney dal=new MELSALIN.DAL.ProvideMoney();
		public ProvideMoney()
		{}
		#region  BasicMethod
		public bool Exists(string OrderID)
		{
			return dal.Exists(OrderID);
		}
		public string GetMaxID()
		{
			return dal.GetMaxId();
		}
		public void Add(MELSALIN.Model.ProvideMoney model)
		{
			dal.Add(model);
		}
		public void Update(MELSALIN.Model.ProvideMoney model)
		{
			dal.Update(model);
		}
		public MELSALIN.Model.ProvideMoney GetModel(string OrderID)
		{
			return dal.GetModel(OrderID);
		}
		/// <summary>
		/// ParentOrderID and WhetherBack both go to the data layer, which chooses the record;
		/// GetFirstPayModel takes the same pair.
		/// </summary>
		public MELSALIN.Model.ProvideMoney GetShouldPayModel(string ParentOrderID, bool WhetherBack)
		{
			return dal.GetShouldPayModel(ParentOrderID, WhetherBack);
		}
		public MELSALIN.Model.ProvideMoney GetFirstPayModel(string ParentOrderID, bool WhetherBack)
		{
			return dal.GetFirstPayModel(ParentOrderID, WhetherBack);
		}
		public DataSet GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
		//得到截止某日，总的应付款
		public decimal GetEndDateShouldPay(string EndDate, string strProvideID)
		{
			// EndDate is passed as text together with the supplier ID; nothing is parsed or
			// checked here.
			return dal.GetEndDateShouldPay(EndDate,strProvideID);
		}
		#endregion  BasicMethod
	}
}
