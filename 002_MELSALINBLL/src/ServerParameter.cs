/*
 * Reads and writes the single server-parameter record and derives licensing state from it.
 * GetModel and Update DES-decrypt and DES-encrypt three text fields, each with its own fixed key.
 * The trial logic reuses those three fields as storage: ServerIP holds the first-run date, DBName
 * the last-run date, and UserName the run count for that day. Registration compares the stored
 * UserPwd with a serial that the Common Register generator computes from the server disk ID.
 * GetServerDateTimeString also supplies new record IDs to other business classes.
 */
using System;
using System.Data;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
using MELSALIN.Common;
using Microsoft.VisualBasic;
namespace MELSALIN.BLL
{
	/// <summary>
	///服务器参数
	/// </summary>
	public class ServerParameter
	{
		/// <summary>
		/// This data-access object is used both for the decrypting and encrypting path and for the
		/// raw reads and writes in Reg and WhetherReg.
		/// </summary>
		private readonly IServerParameter dal=DataAccess.CreateServerParameter();
        /// <summary>
        /// Copied into the static Register.RegSnGene before every GetRegSn call, so the generator
        /// uses this value.
        /// </summary>
        private readonly string _regsngeng = "REG_SN_GENE_PLACEHOLDER";//用于机器码生成序列号生成器
		public ServerParameter()
		{}

		/// <summary>
		/// 修改记录
		/// </summary>
		public void Update(MELSALIN.Model.ServerParameter model)
		{
            // Encrypts the fields in place, so the caller's model object holds ciphertext after
            // this call. GetModel must decrypt with the same three keys.
            model.ServerIP = StringPlus.DesEncrypt(model.ServerIP, "DES_KEY_PLACEHOLDER_1");
            model.DBName = StringPlus.DesEncrypt(model.DBName, "DES_KEY_PLACEHOLDER_2");
            model.UserName = StringPlus.DesEncrypt(model.UserName, "DES_KEY_PLACEHOLDER_3");
			dal.Update(model);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public MELSALIN.Model.ServerParameter GetModel()
        {
            MELSALIN.Model.ServerParameter mdlServerParameter = dal.GetModel();
            // Reverses Update using the matching key for each field; the other fields come back
            // exactly as the data layer returned them.
            mdlServerParameter.ServerIP = StringPlus.DesDecrypt(mdlServerParameter.ServerIP, "DES_KEY_PLACEHOLDER_1");
            mdlServerParameter.DBName = StringPlus.DesDecrypt(mdlServerParameter.DBName, "DES_KEY_PLACEHOLDER_2");
            mdlServerParameter.UserName = StringPlus.DesDecrypt(mdlServerParameter.UserName, "DES_KEY_PLACEHOLDER_3");
            return mdlServerParameter;
        }
        /// <summary>
        /// 得到服务器时间
        /// </summary>
        public DateTime GetServerDateTime()
        {
            return dal.GetServerDateTime();
        }
        /// <summary>
        /// 获取服务器时间的字符串
        /// </summary>
        /// <returns></returns>
        public string GetServerDateTimeString()
        {
            DateTime ServerDateTime = dal.GetServerDateTime();
            string strReturn;
            // Builds a yyyyMMddHHmmssfff string by left-padding each part with zeros. For example,
            // Right("00"+"7",2) gives "07" and Right("000"+"45",3) gives "045". The year is not
            // padded.
            strReturn = ServerDateTime.Year.ToString() + Strings.Right("00" + ServerDateTime.Month.ToString(), 2) + Strings.Right("00" + ServerDateTime.Day.ToString(), 2);
            strReturn += Strings.Right("00" + ServerDateTime.Hour.ToString(), 2) + Strings.Right("00" + ServerDateTime.Minute.ToString(), 2) + Strings.Right("00" + ServerDateTime.Second.ToString(), 2) + Strings.Right("000" + ServerDateTime.Millisecond.ToString(), 3);
            return strReturn;
        }
        /// <summary>
        /// 获得数据库版本
        /// </summary>
        public Int32 GetDBVersion()
        {
            // Uses the raw record without decrypting, because only DBVersion is needed.
            return dal.GetModel().DBVersion;            
        }
        /// <summary>
        /// 验证注册号
        /// </summary>
        /// <param name="RegSn"></param>
        /// <returns></returns>
        public bool ValidateReg(string RegSn)
        {
            // The result depends on the stored UserPwd and on the serial generated from the
            // trimmed disk ID; both sides are trimmed before they are compared.
            string strServerDiskID = GetServerDiskID().Trim();
            MELSALIN.Common.Register.RegSnGene = _regsngeng;
            if (GetModel().UserPwd.Trim() == MELSALIN.Common.Register.GetRegSn(strServerDiskID).Trim())
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// 注册
        /// </summary>
        /// <param name="RegSn"></param>
        public void Reg(string RegSn)
        {
            // Writes through the data layer directly rather than through Update. The undecrypted
            // ServerIP, DBName and UserName are therefore saved back exactly as they were read.
            MELSALIN.Model.ServerParameter mdlServerParameter = dal.GetModel();
            mdlServerParameter.UserPwd = RegSn;
            dal.Update(mdlServerParameter);
        }
        /// <summary>
        /// 是否已注册
        /// </summary>
        /// <returns></returns>
        public bool WhetherReg()
        {
            string strServerDiskID = GetServerDiskID().Trim();
            // A disk ID of "error" counts as unregistered, and no serial is generated for it.
            if (strServerDiskID != "error")
            {
                MELSALIN.Common.Register.RegSnGene = _regsngeng;
                // Reads the raw record, because UserPwd is not one of the fields that GetModel
                // decrypts.
                if (dal.GetModel().UserPwd.Trim() == MELSALIN.Common.Register.GetRegSn(strServerDiskID).Trim())
                {
                    return true;
                }
                return false;
            }
            return false;
        }

        /// <summary>
        /// 是否允许运行
        /// </summary>
        /// <param name="strMsg">错误信息</param>
        /// <param name="numTryDays">试用期天数</param>        
        /// <returns></returns>
        public bool WhetherAllowRun(ref string strMsg, int numTryDays)
        {
            // The checks run in a fixed order: first-run setup, then registration, then a
            // backdated clock, then trial expiry, then the daily run limit. Only a run that passes
            // all of them updates the stored run record.
            MELSALIN.Model.ServerParameter MdlServerParameter = this.GetModel();
            // Reads the stored dates and the run count back out of the reused text fields.
            DateTime datFirstRunTime = ConvertObject.GetDateTime(MdlServerParameter.ServerIP);
            DateTime datLastRunTime = ConvertObject.GetDateTime(MdlServerParameter.DBName);
            int numTodayRunTimes = ConvertObject.GetInt(MdlServerParameter.UserName);
            //如果是第一次运行
            if (MdlServerParameter.ServerIP == "1990-01-01")
            {
                // A first-run value of 1990-01-01 marks a record that has not been set up. The
                // first-run date is set to yesterday, so later runs on the same day already count
                // one day as used.
                MdlServerParameter.ServerIP = DateTime.Now.Date.AddDays(-1).Date.ToString("yyyy-MM-dd");
                MdlServerParameter.DBName = DateTime.Now.Date.ToString("yyyy-MM-dd");
                MdlServerParameter.UserName = "0";
                this.Update(MdlServerParameter);
                strMsg = "欢迎你使用星河软件！";
                return true;
            }
            //判断是否已注册
            if (this.WhetherReg())
            {
                strMsg = "";
                return true;
            }
            //判断系统当前日期是否正常
            if (datLastRunTime > DateTime.Now.Date)
            {
                // A last-run date later than today means the system clock is behind what was last
                // recorded, and the run is refused.
                strMsg = "你的系统日期不正确，软件将拒绝运行！";
                return false;
            }

            //如果是试用期
            TimeSpan ts = DateTime.Now.Date - datFirstRunTime;
            int numRemainingDay;
            // For example, with numTryDays set to 30 and a first run recorded 10 days ago, ts.Days
            // is 10 and the remaining count is 20. At 30 days the remaining count reaches 0 and
            // the run is refused.
            numRemainingDay = numTryDays - ts.Days;
            #region  是否超过试用期
            if (numRemainingDay <= 0)
            {
                strMsg = "你的软件试用期已到，请与软件供应商联系，获取软件序列号！";
                return false;
            }
            #endregion
            #region  是否超过每天试用次数
            // A high count blocks the run only when it belongs to today. A count left over from an
            // earlier day is reset to zero below instead.
            if (numTodayRunTimes > 100)
            {
                if (datLastRunTime == DateTime.Now.Date)
                {
                    strMsg = "你的软件没有注册，每天使用次数不能超过100次！";
                    return false;
                }
            }
            #endregion
            #region  修改运行记录
            // On the same day the count is incremented. On a new day the count restarts at 0 and
            // today becomes the last-run date.
            if (datLastRunTime == DateTime.Now.Date)
            {
                MdlServerParameter.UserName = ( numTodayRunTimes + 1).ToString();
            }
            else
            {
                MdlServerParameter.UserName = "0";
                MdlServerParameter.DBName = DateTime.Now.Date.ToString("yyyy-MM-dd");
            }
            // Update re-encrypts the three reused fields before saving them.
            this.Update(MdlServerParameter);
            #endregion
            strMsg = "你的试用期只剩下\"" + numRemainingDay.ToString().Trim() + "\"天，请尽快注册！";
            return true;
        }



        /// <summary>
        /// 记录运行
        /// </summary>
        public void RecordRun(ref string strMsg)
        {
            // Uses the same first-run setup as WhetherAllowRun but never refuses to run. It
            // refreshes the last-run date and leaves the first-run date and the run count as they
            // were.
            MELSALIN.Model.ServerParameter MdlServerParameter = this.GetModel();
            DateTime datFirstRunTime = ConvertObject.GetDateTime(MdlServerParameter.ServerIP);
            DateTime datLastRunTime = ConvertObject.GetDateTime(MdlServerParameter.DBName);
            int numTodayRunTimes = ConvertObject.GetInt(MdlServerParameter.UserName);
            //如果是第一次运行
            if (MdlServerParameter.ServerIP == "1990-01-01")
            {
                MdlServerParameter.ServerIP = DateTime.Now.Date.AddDays(-1).Date.ToString("yyyy-MM-dd");
                MdlServerParameter.DBName = DateTime.Now.Date.ToString("yyyy-MM-dd");
                MdlServerParameter.UserName = "0";
                this.Update(MdlServerParameter);
                strMsg = "欢迎你使用星河软件！";
                return;
            }
            //判断系统当前日期是否正常（不正常也不影响记录，只是提示而已）
            if (datLastRunTime > DateTime.Now.Date)
            {
                // Only sets a warning message; execution continues to the save below.
                strMsg = "你的系统日期可能不正确！";             
            }

            //当前日期作为最后时间进行记录
            MdlServerParameter.DBName = DateTime.Now.Date.ToString("yyyy-MM-dd");
            this.Update(MdlServerParameter);

            return;
        }

        /// <summary>
        /// 获取服务器磁盘ID
        /// </summary>
        public string GetServerDiskID()
        {
            // The disk ID feeds the serial comparison in ValidateReg and WhetherReg.
            return dal.GetServerDiskID();
        }
	}
}
