/*
 * Data access for the Parameter settings table. The code treats it as one row: reads take the
 * first row, and updates have no WHERE clause. Building an instance first checks the schema and
 * adds the Logo and UseAutoStock columns when they are missing, so every new Parameter() queries
 * the database before any other call. The class reads and writes company details and stored bill
 * numbers, builds the next bill number from a stored value and today's date, and reads DBVersion.
 * It also moves a backup file in and out of the BackUpFile column, either directly as bytes or
 * through the p_binaryIO stored procedure, which takes a direction flag.
 */
using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.Common;
using MELSALIN.DAL;
using MELSALIN.Model;

namespace MELSALIN.DAL
{
	/// <summary>
	/// 数据访问类:Parameter
	/// </summary>
	public class Parameter
	{
        /// <summary>
        /// 构造函数
        /// </summary> 
        public Parameter()
		{
            // The schema check runs on every construction, not once per process, so each instance
            // costs two metadata queries.
            ExecUpdateSQL();
		}

        /// <summary>
        /// 执行数据升级的sql脚本
        /// </summary>
        private void ExecUpdateSQL()
        {
            StringBuilder strSql = new StringBuilder();
            // Counts Parameter table entries whose id appears among objects that own a column
            // named Logo; when Exists reports none, the column is taken as missing and added.
            strSql.Append("select Count(1) from sysobjects where id in (select id from syscolumns where name='Logo') and name='Parameter'");
            if (!DBUtility.DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                // Added as nullable, so existing rows get NULL, which GetModel turns into an empty
                // byte array.
                strSql.AppendLine(" alter table Parameter Add Logo [image] null");
                DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString());
            }
            strSql = new StringBuilder();
            strSql.Append("select Count(1) from sysobjects where id in (select id from syscolumns where name='UseAutoStock') and name='Parameter'");
            if (!DBUtility.DbHelperSQL.Exists(strSql.ToString()))
            {
                strSql = new StringBuilder();
                // Not null with default 0, so existing rows receive 0 and the column can be added
                // even though the table already has data.
                strSql.AppendLine(" alter table Parameter Add UseAutoStock [bit] not null default 0");
                DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString());
            }
        }

        /// <summary>
        /// 获取日期内最大编号
        /// </summary>
        public string GetMaxId(string FiledName)
        {
            string myMaxID = "";
            System.Text.StringBuilder strSql;
            try
            {
                //读取单据前缀和前缀ID
                strSql = new System.Text.StringBuilder();
                // The caller-supplied column name is bracketed, with any ] doubled, so it is read
                // as one identifier.
                strSql.Append("select [" + FiledName.Replace("]", "]]") + "] from Parameter ");
                MELSALIN.Model.Parameter model = new Model.Parameter();
                DataSet Ds = DBUtility.DbHelperSQL.Query(strSql.ToString());
                if (Ds.Tables[0].Rows.Count > 0)
                {
                    // Only the first row is used; with no row myMaxID stays empty and the later
                    // Int64.Parse throws, so the method returns "".
                    myMaxID = Ds.Tables[0].Rows[0][FiledName].ToString();
                }
                // The stored value is read as a two-character prefix, then an 8-digit yyyyMMdd day
                // stamp, then a 3-digit sequence; 2+8+3 matches the VarChar(13) parameters in
                // Update.
                string maxdate = Microsoft.VisualBasic.Strings.Left(myMaxID, 2);
                myMaxID = Microsoft.VisualBasic.Strings.Mid(myMaxID, 3);

                int Year = DateTime.Now.Year;
                // Today's date as yyyyMMdd, with month and day left-padded to two digits via
                // Right("00"+n, 2).
                string dateString = Year.ToString() + Microsoft.VisualBasic.Strings.Right("00" + System.DateTime.Now.Month.ToString(), 2) + Microsoft.VisualBasic.Strings.Right("00" + System.DateTime.Now.Day.ToString(), 2);

                // Compares today+"001" with the stored day+sequence. If the stored day is earlier,
                // numbering restarts: prefix PP gives PP+today+"001". Otherwise the stored day is
                // kept and its sequence advances, so PP+D+"007" becomes PP+D+"008".
                if (Int64.Parse(dateString + "001") > Int64.Parse(myMaxID))
                {
                    return maxdate + dateString + "001";
                }
                else
                {
                    // Right("000"+Num, 3) keeps three digits, so a sequence of 999 becomes 1000,
                    // and the method returns "000".
                    int Num = Int32.Parse(Microsoft.VisualBasic.Strings.Right(myMaxID, 3)) + 1;
                    string piNum = Microsoft.VisualBasic.Strings.Right("000" + Num, 3);
                    // Nothing is written back here; in this class the stored values only change
                    // through Update.
                    return maxdate + Microsoft.VisualBasic.Strings.Left(myMaxID, 8) + piNum;
                }
            }
            catch
            {
                // Any exception, such as a non-numeric or empty stored value or a number too large
                // for Int64, yields "", so callers must test for an empty result.
                return "";
            }
        }     

        /// <summary>
        /// 修改一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Parameter model)
        {
            StringBuilder strSql = new StringBuilder();
            // No WHERE clause: every row of Parameter gets these values, matching GetModel's
            // first-row read.
            strSql.Append("update Parameter set ");
            strSql.Append("WareInMaxID=@WareInMaxID,");
            strSql.Append("WareInPayMaxID=@WareInPayMaxID,");
            strSql.Append("WareInBackMaxID=@WareInBackMaxID,");
            strSql.Append("WareInBackPayMaxID=@WareInBackPayMaxID,");
            strSql.Append("WareOutMaxID=@WareOutMaxID,");
            strSql.Append("WareOutPayMaxID=@WareOutPayMaxID,");
            strSql.Append("WareOutBackMaxID=@WareOutBackMaxID,");
            strSql.Append("WareOutBackPayMaxID=@WareOutBackPayMaxID,");
            strSql.Append("CorpName=@CorpName,");
            strSql.Append("CorpPhone=@CorpPhone,");
            strSql.Append("CorpFax=@CorpFax,");
            strSql.Append("CorpAddress=@CorpAddress,");
            strSql.Append("CorpAccount=@CorpAccount,");
            strSql.Append("CorpOpenAccountBank=@CorpOpenAccountBank,");
            strSql.Append("CorpOtherAccount=@CorpOtherAccount,");
            strSql.Append("UseAutoStock=@UseAutoStock,");
            strSql.Append("Logo=@Logo");
            // Parameter order must match the index assignments below; 13-character bill numbers
            // fit the prefix+date+sequence layout built by GetMaxId.
            SqlParameter[] parameters = {
					new SqlParameter("@WareInMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareInPayMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareInBackMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareInBackPayMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareOutMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareOutPayMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareOutBackMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@WareOutBackPayMaxID", SqlDbType.VarChar,13),
					new SqlParameter("@CorpName", SqlDbType.VarChar,100),
					new SqlParameter("@CorpPhone", SqlDbType.VarChar,100),
					new SqlParameter("@CorpFax", SqlDbType.VarChar,100),
					new SqlParameter("@CorpAddress", SqlDbType.VarChar,100),
					new SqlParameter("@CorpAccount", SqlDbType.VarChar,100),
					new SqlParameter("@CorpOpenAccountBank", SqlDbType.VarChar,100),
					new SqlParameter("@CorpOtherAccount", SqlDbType.VarChar,50),
					new SqlParameter("@UseAutoStock", SqlDbType.Bit),
					new SqlParameter("@Logo", SqlDbType.Image)};
            parameters[0].Value = model.WareInMaxID;
            parameters[1].Value = model.WareInPayMaxID;
            parameters[2].Value = model.WareInBackMaxID;
            parameters[3].Value = model.WareInBackPayMaxID;
            parameters[4].Value = model.WareOutMaxID;
            parameters[5].Value = model.WareOutPayMaxID;
            parameters[6].Value = model.WareOutBackMaxID;
            parameters[7].Value = model.WareOutBackPayMaxID;
            parameters[8].Value = model.CorpName;
            parameters[9].Value = model.CorpPhone;
            parameters[10].Value = model.CorpFax;
            parameters[11].Value = model.CorpAddress;
            parameters[12].Value = model.CorpAccount;
            parameters[13].Value = model.CorpOpenAccountBank;
            parameters[14].Value = model.CorpOtherAccount;
            parameters[15].Value = model.UseAutoStock;
            // A model filled by GetModel carries an empty array for a missing logo, so saving it
            // back stores an empty image rather than NULL.
            parameters[16].Value = model.Logo;
            DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Parameter GetModel()
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select * from Parameter ");
			MELSALIN.Model.Parameter model=new MELSALIN.Model.Parameter();
			DataSet ds=DBUtility.DbHelperSQL.Query(strSql.ToString());
			// Returns null when the table has no row, so callers must check before using the
			// model.
			if(ds.Tables[0].Rows.Count>0)
			{
                model.WareInMaxID = ds.Tables[0].Rows[0]["WareInMaxID"].ToString();
                model.WareInPayMaxID = ds.Tables[0].Rows[0]["WareInPayMaxID"].ToString();
                model.WareInBackMaxID = ds.Tables[0].Rows[0]["WareInBackMaxID"].ToString();
                model.WareInBackPayMaxID = ds.Tables[0].Rows[0]["WareInBackPayMaxID"].ToString();
                model.WareOutMaxID = ds.Tables[0].Rows[0]["WareOutMaxID"].ToString();
                model.WareOutPayMaxID = ds.Tables[0].Rows[0]["WareOutPayMaxID"].ToString();
                model.WareOutBackMaxID = ds.Tables[0].Rows[0]["WareOutBackMaxID"].ToString();
                model.WareOutBackPayMaxID = ds.Tables[0].Rows[0]["WareOutBackPayMaxID"].ToString();
                model.CorpName = ds.Tables[0].Rows[0]["CorpName"].ToString();
                model.CorpPhone = ds.Tables[0].Rows[0]["CorpPhone"].ToString();
                model.CorpFax = ds.Tables[0].Rows[0]["CorpFax"].ToString();
                model.CorpAddress = ds.Tables[0].Rows[0]["CorpAddress"].ToString();
                model.CorpAccount = StringPlus.Cstr(ds.Tables[0].Rows[0]["CorpAccount"]);
                model.CorpOpenAccountBank = StringPlus.Cstr(ds.Tables[0].Rows[0]["CorpOpenAccountBank"]);
                model.CorpOtherAccount = StringPlus.Cstr(ds.Tables[0].Rows[0]["CorpOtherAccount"]);
                model.UseAutoStock =ConvertObject.GetBool(ds.Tables[0].Rows[0]["UseAutoStock"]);
                // A NULL Logo converts to "" through ToString, giving an empty array; a stored
                // byte array converts to a non-empty type name, so the cast below only runs on
                // real data.
                if (ds.Tables[0].Rows[0]["Logo"].ToString().Length == 0)
                {
                    model.Logo = new byte[0];
                }
                else
                {
                    model.Logo = (byte[])ds.Tables[0].Rows[0]["Logo"];
                }
				return model;
			}
			else
			{
				return null;
			}
		}

        /// <summary>
        /// Hands the named file to p_binaryIO with direction flag 0, the write direction, against
        /// the BackUpFile column; the string overload of GetBackUpFileName uses flag 1 for the
        /// reverse.
        /// </summary>
        public void SetBackUpFile(string RemoteBakFileName)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@tbname", SqlDbType.VarChar,500),
					new SqlParameter("@fdname", SqlDbType.VarChar,100),
					new SqlParameter("@fname", SqlDbType.VarChar),
					new SqlParameter("@tj", SqlDbType.VarChar,100),
					new SqlParameter("@isout", SqlDbType.Bit,1)};
            parameters[0].Value = "YSYF..Parameter";//要操作的表名
            parameters[1].Value = "BackUpFile";//要操作的字段名
            parameters[2].Value = RemoteBakFileName;//具体文件名
            parameters[3].Value = "";//条件
            parameters[4].Value = 0;//对二进制数据操作
            DBUtility.DbHelperSQL.RunProcedure("p_binaryIO", parameters);
        }

        /// <summary>
        /// 设置远程备份文件
        /// </summary>
        /// <returns></returns>
        public void SetBackUpFile(byte[] LocalFileByte)
        {
            // Writes the given bytes straight into BackUpFile on every row, without the stored
            // procedure.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update Parameter set ");
            strSql.Append("BackUpFile=@BackUpFile");
            SqlParameter[] parameters = {
					new SqlParameter("@BackUpFile", SqlDbType.Image)};
            parameters[0].Value = LocalFileByte;

            DBUtility.DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }

        /// <summary>
        /// 获取远程还原文件名 - 服务器
        /// </summary>
        /// <returns></returns>
        public byte[] GetBackUpFileName()
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select BackUpFile from Parameter ");
            DataSet ds = DBUtility.DbHelperSQL.Query(strSql.ToString());
            // Returns the stored bytes, or an empty array when there is no row or the column is
            // NULL, so the result is never null.
            if (ds.Tables[0].Rows.Count > 0)
            {
                if (ds.Tables[0].Rows[0]["BackUpFile"].ToString() != "")
                    return (byte[])ds.Tables[0].Rows[0]["BackUpFile"];
                else
                    return new byte[0];
            }
            else
                return new byte[0];
        }

        /// <summary>
        /// 获取数据库版本
        /// </summary>
        /// <returns></returns>
        public decimal GetDBVersion()
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select DBVersion from Parameter ");
            DataSet ds = DBUtility.DbHelperSQL.Query(strSql.ToString());
            if (ds.Tables[0].Rows.Count > 0)
            {
                // Empty or NULL DBVersion reads as 0, as does a missing row; a non-numeric value
                // makes decimal.Parse throw to the caller.
                if (ds.Tables[0].Rows[0][0].ToString() != "")
                    return decimal.Parse(ds.Tables[0].Rows[0][0].ToString());
                else
                    return 0;
            }
            else
                return 0;
        }


        /// <summary>
        /// 获取远程还原文件名 - 客户端
        /// </summary>
        /// <returns></returns>
        public string GetBackUpFileName(string RemoteRestoreFileName)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@tbname", SqlDbType.VarChar,500),
					new SqlParameter("@fdname", SqlDbType.VarChar,100),
					new SqlParameter("@fname", SqlDbType.VarChar),
					new SqlParameter("@tj", SqlDbType.VarChar,100),
					new SqlParameter("@isout", SqlDbType.Bit,1)};
            parameters[0].Value = "YSYF..Parameter";//要操作的表名
            parameters[1].Value = "BackUpFile";//要操作的字段名
            parameters[2].Value = RemoteRestoreFileName;//文件名 
            parameters[3].Value = "";//条件
            // Flag 1 is the read direction: the procedure writes the stored BackUpFile out to the
            // named file.
            parameters[4].Value = 1;//读取二进制数据操作

            // Success returns the same name that was passed in; any exception from the procedure
            // returns "", which is how callers detect failure.
            try
            {
                MELSALIN.DBUtility.DbHelperSQL.RunProcedure("p_binaryIO", parameters);
                return RemoteRestoreFileName;
            }
            catch
            {
                return "";
            }

        }
	}
}
