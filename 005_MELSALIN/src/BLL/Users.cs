/*
 * Login, registration and trial rules for the single user record. Registration compares the serial
 * stored for this machine with one computed by Register from a gene value. Trial checks compare
 * the stored setup date, try date and daily count with today.
 */
using System;
using MELSALIN.Common;

namespace MELSALIN.BLL
{
	/// <summary>
	/// 用户:登录密码、注册和试用规则
	/// </summary>
	public class Users
	{
		private readonly MELSALIN.DAL.Users dal=new MELSALIN.DAL.Users();
		public Users()
		{}
		#region  BasicMethod
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Users GetModel()
		{
			return dal.GetModel();
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Users model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 本机的机器码
		/// </summary>
		public string GetComputerID()
		{
			// The machine ID also serves as the key of the ClientParameter record.
			return Register.GetComputerID();
		}
		/// <summary>
		/// 是否第一次使用(还没有安装日期)
		/// </summary>
		public bool WhetherFirstUse()
		{
			return dal.ExistsNoSetupDate();
		}
		/// <summary>
		/// 是否已注册:本机保存的序列号与按该基因算出的序列号相同
		/// </summary>
		public bool WhetherReg(object Gene)
		{
			string ComputerID = GetComputerID();
			// No stored record for this machine means not registered.
			MELSALIN.Model.ClientParameter model = new MELSALIN.DAL.ClientParameter().GetModel(ComputerID);
			if (model == null)
			{
				return false;
			}
			// Register.RegSnGene is a shared static value and must be set before GetRegSn uses it.
			Register.RegSnGene = Convert.ToString(Gene);
			// Trailing spaces of the stored serial are trimmed before the comparison.
			return model.RegisterID.Trim() == Register.GetRegSn(ComputerID);
		}
		/// <summary>
		/// 试用期剩余天数
		/// </summary>
		public int RemainDays(object TryDays)
		{
			// Counts whole calendar days since setup: with TryDays 30 and setup 12 days ago, the
			// result is 18; it goes negative once the period has passed.
			return Convert.ToInt32(TryDays) - (DateTime.Now.Date - dal.GetModel().SetupDate.Date).Days;
		}
		/// <summary>
		/// 今天的试用次数是否已用完
		/// </summary>
		public bool WhetherUseTimeOver(object TimesEveryDay)
		{
			MELSALIN.Model.Users model = dal.GetModel();
			// True only when the last try was today and the count has reached the limit; on a new
			// day the old count is ignored.
			return model.TryDate.Date == DateTime.Now.Date && model.TodayTryTimes >= Convert.ToInt32(TimesEveryDay);
		}
		#endregion  BasicMethod
	}
}
