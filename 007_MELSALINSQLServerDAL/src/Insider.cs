/*
 * Reads and writes member records in the Insider table through the DbHelperSQL helper, for callers
 * that use the IInsider interface. The class holds no fields, so every method builds its own SQL
 * text and parameter array and calls the helper on its own. GetMaxID proposes the next member
 * number for a shop. Add, Update and Delete change single rows, and UpdateID renames a member
 * together with the matching customer IDs in order, gift, finance and reminder tables. The reading
 * methods join each member to InsiderCardCatalog and turn rows into Model.Insider objects through
 * the private DataRow-based GetModel, which GetList also uses.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using MELSALIN.IDAL;
using MELSALIN.Model;
using MELSALIN.DBUtility;
using MELSALIN.Common;

namespace MELSALIN.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:Insider
    /// </summary>
    public class Insider : IInsider
    {
        /// <summary>
        /// The constructor does nothing, and instances carry no state, so one instance can be
        /// reused across calls.
        /// </summary>
        public Insider()
        { }

        #region 索引
        /// <summary>
        /// 得到默认ID
        /// </summary>
        public string GetMaxID(string ShopID,string InsiderStart)
        {
            // Result holder. Every path below returns directly, so this value only matters inside
            // the try block.
            string MaxInsiderID = "";
                
            StringBuilder strSql = new StringBuilder();
            // ISNULL maps a missing maximum to '0'. An aggregate without GROUP BY yields one row
            // even when the shop has no members, so the row check below normally passes and an
            // empty shop is handled through the '0' value.
            strSql.Append("select isnull(Max(InsiderID),'0') " +
                "from Insider Where ShopID = @ShopID");
            SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
            // A null shop ID is sent as an empty string, so the query compares against '' rather
            // than against SQL NULL.
            parameters[0].Value = ShopID ?? "";

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
                
            if (ds.Tables[0].Rows.Count > 0)
            {
                try
                {
                    // Trim drops surrounding spaces so the digit count taken below is not inflated
                    // by padding.
                    string MaxID = ds.Tables[0].Rows[0][0].ToString().Trim();
                    if (MaxID.StartsWith(InsiderStart))
                    {
                        // Strip the prefix so only the numeric tail remains. If the stored maximum
                        // lacks the prefix, the whole value is treated as the number.
                        MaxID = MaxID.Substring(InsiderStart.Length);
                    }
                    //存放的格式"V"+"000000"
                    int j = MaxID.Length;
                    // Worked case with prefix "V": the maximum "V000123" becomes "000123", j is 6,
                    // the parse gives 123, and the increment gives "124". A tail containing any
                    // non-digit text makes long.Parse throw, and the catch then returns the bare
                    // prefix.
                    MaxInsiderID = ( long.Parse(MaxID) + 1).ToString();
                    if (MaxInsiderID.Length < j)
                    {
                        // Left-pads with zeros back to the previous width: "000000" + "124" is
                        // "000000124", whose right 6 characters are "000124". When the increment
                        // needs an extra digit, as in 999 to 1000, the length is not below j and
                        // the wider number is kept unpadded.
                        MaxInsiderID=Microsoft.VisualBasic.Strings.Right(new string('0', j) + MaxInsiderID, j);
                    }
                    if (!MaxInsiderID.StartsWith(InsiderStart))
                    {
                        // Re-attach the prefix, giving "V000124" in the example above. For a shop
                        // with no members the maximum is "0", j is 1, and the result is "V1".
                        MaxInsiderID = InsiderStart + MaxInsiderID;
                    }
                    return MaxInsiderID;
                }
                catch
                {
                    // Any failure while stripping, parsing or formatting yields the prefix itself
                    // with no number after it.
                    return InsiderStart;
                }

            }
            else
            {
                // Reached only if the query returns no rows. The fallback is the same bare prefix
                // that the catch returns.
                return InsiderStart;
            }
        }
        #endregion

        #region  BasicMethod

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        public bool Exists(string InsiderID)
        {
            StringBuilder strSql = new StringBuilder();
            // count(1) counts the matching rows, and DbHelperSQL.Exists turns the result of this
            // query into the returned bool.
            strSql.Append("select count(1) from Insider");
            strSql.Append(" where InsiderID=@InsiderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50)			};
            // The ID travels as a typed VarChar parameter, so its text is not spliced into the SQL
            // string.
            parameters[0].Value = InsiderID;

            return DbHelperSQL.Exists(strSql.ToString(), parameters);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.Insider model)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("insert into Insider(");
            // The column list, the VALUES list below and the parameter array are three parallel
            // sequences of 50 entries. Adding or removing a column means changing all three at the
            // same position.
            strSql.Append("InsiderID,ShopID,CardCatalogID,InsiderCurIntegral,InsiderAddUpIntegral,BookDate,ComeSource,AreaName,FamilyAddress,MarryDate,ManName,ManQQ,ManPhone,ManMSN,ManBirthday,ManEmail,WomanName,WomanQQ,WomanPhone,WomanMSN,WomanBirthday,WomanEmail,Member1,Member2,Member3,Member4,Member5,Member6,Member7,Member8,Member9,Member10,Member11,Member12,Member13,Member14,Member15,Member16,SavePath,CommendMan,SumConsumeTime,SumConsumeMoney,Remark,RemindWhether,RemindYear,RemindStart,Inf1,Inf2,Inf3,Inf4)");
            strSql.Append(" values (");
            strSql.Append("@InsiderID,@ShopID,@CardCatalogID,@InsiderCurIntegral,@InsiderAddUpIntegral,@BookDate,@ComeSource,@AreaName,@FamilyAddress,@MarryDate,@ManName,@ManQQ,@ManPhone,@ManMSN,@ManBirthday,@ManEmail,@WomanName,@WomanQQ,@WomanPhone,@WomanMSN,@WomanBirthday,@WomanEmail,@Member1,@Member2,@Member3,@Member4,@Member5,@Member6,@Member7,@Member8,@Member9,@Member10,@Member11,@Member12,@Member13,@Member14,@Member15,@Member16,@SavePath,@CommendMan,@SumConsumeTime,@SumConsumeMoney,@Remark,@RemindWhether,@RemindYear,@RemindStart,@Inf1,@Inf2,@Inf3,@Inf4)");
            // CardCatalogID is declared as fixed-length Char 17, while most text fields are
            // VarChar 50. The declared types decide how SQL Server receives each model value, for
            // example Bit for RemindWhether and Money for SumConsumeMoney.
            SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CardCatalogID", SqlDbType.Char,17),
					new SqlParameter("@InsiderCurIntegral", SqlDbType.Int,8),
					new SqlParameter("@InsiderAddUpIntegral", SqlDbType.Int,8),
					new SqlParameter("@BookDate", SqlDbType.DateTime,8),
					new SqlParameter("@ComeSource", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@ManQQ", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@ManMSN", SqlDbType.VarChar,50),
					new SqlParameter("@ManBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@ManEmail", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanQQ", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanMSN", SqlDbType.VarChar,50),
					new SqlParameter("@WomanBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@WomanEmail", SqlDbType.VarChar,50),
					new SqlParameter("@Member1", SqlDbType.VarChar,50),
					new SqlParameter("@Member2", SqlDbType.VarChar,50),
					new SqlParameter("@Member3", SqlDbType.VarChar,50),
					new SqlParameter("@Member4", SqlDbType.VarChar,50),
					new SqlParameter("@Member5", SqlDbType.VarChar,50),
					new SqlParameter("@Member6", SqlDbType.VarChar,50),
					new SqlParameter("@Member7", SqlDbType.VarChar,50),
					new SqlParameter("@Member8", SqlDbType.VarChar,50),
					new SqlParameter("@Member9", SqlDbType.VarChar,50),
					new SqlParameter("@Member10", SqlDbType.VarChar,50),
					new SqlParameter("@Member11", SqlDbType.VarChar,50),
					new SqlParameter("@Member12", SqlDbType.VarChar,50),
					new SqlParameter("@Member13", SqlDbType.VarChar,50),
					new SqlParameter("@Member14", SqlDbType.VarChar,50),
					new SqlParameter("@Member15", SqlDbType.VarChar,50),
					new SqlParameter("@Member16", SqlDbType.VarChar,50),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@CommendMan", SqlDbType.VarChar,50),
					new SqlParameter("@SumConsumeTime", SqlDbType.Int,4),
					new SqlParameter("@SumConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@RemindWhether", SqlDbType.Bit,1),
					new SqlParameter("@RemindYear", SqlDbType.Int,4),
					new SqlParameter("@RemindStart", SqlDbType.DateTime,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1)};
            // These indexes follow the array above exactly. A shifted index would store a value in
            // the wrong column, with no error as long as the types still convert.
            parameters[0].Value = model.InsiderID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.CardCatalogID;
            parameters[3].Value = model.InsiderCurIntegral;
            parameters[4].Value = model.InsiderAddUpIntegral;
            parameters[5].Value = model.BookDate;
            parameters[6].Value = model.ComeSource;
            parameters[7].Value = model.AreaName;
            parameters[8].Value = model.FamilyAddress;
            parameters[9].Value = model.MarryDate;
            parameters[10].Value = model.ManName;
            parameters[11].Value = model.ManQQ;
            parameters[12].Value = model.ManPhone;
            parameters[13].Value = model.ManMSN;
            parameters[14].Value = model.ManBirthday;
            parameters[15].Value = model.ManEmail;
            parameters[16].Value = model.WomanName;
            parameters[17].Value = model.WomanQQ;
            parameters[18].Value = model.WomanPhone;
            parameters[19].Value = model.WomanMSN;
            parameters[20].Value = model.WomanBirthday;
            parameters[21].Value = model.WomanEmail;
            parameters[22].Value = model.Member1;
            parameters[23].Value = model.Member2;
            parameters[24].Value = model.Member3;
            parameters[25].Value = model.Member4;
            parameters[26].Value = model.Member5;
            parameters[27].Value = model.Member6;
            parameters[28].Value = model.Member7;
            parameters[29].Value = model.Member8;
            parameters[30].Value = model.Member9;
            parameters[31].Value = model.Member10;
            parameters[32].Value = model.Member11;
            parameters[33].Value = model.Member12;
            parameters[34].Value = model.Member13;
            parameters[35].Value = model.Member14;
            parameters[36].Value = model.Member15;
            parameters[37].Value = model.Member16;
            parameters[38].Value = model.SavePath;
            parameters[39].Value = model.CommendMan;
            parameters[40].Value = model.SumConsumeTime;
            parameters[41].Value = model.SumConsumeMoney;
            parameters[42].Value = model.Remark;
            parameters[43].Value = model.RemindWhether;
            parameters[44].Value = model.RemindYear;
            parameters[45].Value = model.RemindStart;
            parameters[46].Value = model.Inf1;
            parameters[47].Value = model.Inf2;
            parameters[48].Value = model.Inf3;
            parameters[49].Value = model.Inf4;

            // The affected-row count from ExecuteSql is not used, and no exception is caught here,
            // so database errors are left to DbHelperSQL and the caller.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.Insider model)
        {
            // Writes every column except InsiderID, which only selects the row. The member number
            // itself is changed by UpdateID instead.
            StringBuilder strSql = new StringBuilder();
            strSql.Append("update Insider set ");
            strSql.Append("ShopID=@ShopID,");
            strSql.Append("CardCatalogID=@CardCatalogID,");
            strSql.Append("InsiderCurIntegral=@InsiderCurIntegral,");
            strSql.Append("InsiderAddUpIntegral=@InsiderAddUpIntegral,");
            strSql.Append("BookDate=@BookDate,");
            strSql.Append("ComeSource=@ComeSource,");
            strSql.Append("AreaName=@AreaName,");
            strSql.Append("FamilyAddress=@FamilyAddress,");
            strSql.Append("MarryDate=@MarryDate,");
            strSql.Append("ManName=@ManName,");
            strSql.Append("ManQQ=@ManQQ,");
            strSql.Append("ManPhone=@ManPhone,");
            strSql.Append("ManMSN=@ManMSN,");
            strSql.Append("ManBirthday=@ManBirthday,");
            strSql.Append("ManEmail=@ManEmail,");
            strSql.Append("WomanName=@WomanName,");
            strSql.Append("WomanQQ=@WomanQQ,");
            strSql.Append("WomanPhone=@WomanPhone,");
            strSql.Append("WomanMSN=@WomanMSN,");
            strSql.Append("WomanBirthday=@WomanBirthday,");
            strSql.Append("WomanEmail=@WomanEmail,");
            strSql.Append("Member1=@Member1,");
            strSql.Append("Member2=@Member2,");
            strSql.Append("Member3=@Member3,");
            strSql.Append("Member4=@Member4,");
            strSql.Append("Member5=@Member5,");
            strSql.Append("Member6=@Member6,");
            strSql.Append("Member7=@Member7,");
            strSql.Append("Member8=@Member8,");
            strSql.Append("Member9=@Member9,");
            strSql.Append("Member10=@Member10,");
            strSql.Append("Member11=@Member11,");
            strSql.Append("Member12=@Member12,");
            strSql.Append("Member13=@Member13,");
            strSql.Append("Member14=@Member14,");
            strSql.Append("Member15=@Member15,");
            strSql.Append("Member16=@Member16,");
            strSql.Append("SavePath=@SavePath,");
            strSql.Append("CommendMan=@CommendMan,");
            strSql.Append("SumConsumeTime=@SumConsumeTime,");
            strSql.Append("SumConsumeMoney=@SumConsumeMoney,");
            strSql.Append("Remark=@Remark,");
            strSql.Append("RemindWhether=@RemindWhether,");
            strSql.Append("RemindYear=@RemindYear,");
            strSql.Append("RemindStart=@RemindStart,");
            strSql.Append("Inf1=@Inf1,");
            strSql.Append("Inf2=@Inf2,");
            strSql.Append("Inf3=@Inf3,");
            strSql.Append("Inf4=@Inf4");
            // If no row has this ID, the statement updates nothing, and this method does not
            // report that case.
            strSql.Append(" where InsiderID=@InsiderID");
            SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50),
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@CardCatalogID", SqlDbType.Char,17),
					new SqlParameter("@InsiderCurIntegral", SqlDbType.Int,8),
					new SqlParameter("@InsiderAddUpIntegral", SqlDbType.Int,8),
					new SqlParameter("@BookDate", SqlDbType.DateTime,8),
					new SqlParameter("@ComeSource", SqlDbType.VarChar,50),
					new SqlParameter("@AreaName", SqlDbType.VarChar,50),
					new SqlParameter("@FamilyAddress", SqlDbType.VarChar,100),
					new SqlParameter("@MarryDate", SqlDbType.VarChar,50),
					new SqlParameter("@ManName", SqlDbType.VarChar,50),
					new SqlParameter("@ManQQ", SqlDbType.VarChar,50),
					new SqlParameter("@ManPhone", SqlDbType.VarChar,50),
					new SqlParameter("@ManMSN", SqlDbType.VarChar,50),
					new SqlParameter("@ManBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@ManEmail", SqlDbType.VarChar,50),
					new SqlParameter("@WomanName", SqlDbType.VarChar,50),
					new SqlParameter("@WomanQQ", SqlDbType.VarChar,50),
					new SqlParameter("@WomanPhone", SqlDbType.VarChar,50),
					new SqlParameter("@WomanMSN", SqlDbType.VarChar,50),
					new SqlParameter("@WomanBirthday", SqlDbType.VarChar,50),
					new SqlParameter("@WomanEmail", SqlDbType.VarChar,50),
					new SqlParameter("@Member1", SqlDbType.VarChar,50),
					new SqlParameter("@Member2", SqlDbType.VarChar,50),
					new SqlParameter("@Member3", SqlDbType.VarChar,50),
					new SqlParameter("@Member4", SqlDbType.VarChar,50),
					new SqlParameter("@Member5", SqlDbType.VarChar,50),
					new SqlParameter("@Member6", SqlDbType.VarChar,50),
					new SqlParameter("@Member7", SqlDbType.VarChar,50),
					new SqlParameter("@Member8", SqlDbType.VarChar,50),
					new SqlParameter("@Member9", SqlDbType.VarChar,50),
					new SqlParameter("@Member10", SqlDbType.VarChar,50),
					new SqlParameter("@Member11", SqlDbType.VarChar,50),
					new SqlParameter("@Member12", SqlDbType.VarChar,50),
					new SqlParameter("@Member13", SqlDbType.VarChar,50),
					new SqlParameter("@Member14", SqlDbType.VarChar,50),
					new SqlParameter("@Member15", SqlDbType.VarChar,50),
					new SqlParameter("@Member16", SqlDbType.VarChar,50),
					new SqlParameter("@SavePath", SqlDbType.VarChar,100),
					new SqlParameter("@CommendMan", SqlDbType.VarChar,50),
					new SqlParameter("@SumConsumeTime", SqlDbType.Int,4),
					new SqlParameter("@SumConsumeMoney", SqlDbType.Money,8),
					new SqlParameter("@Remark", SqlDbType.VarChar,500),
					new SqlParameter("@RemindWhether", SqlDbType.Bit,1),
					new SqlParameter("@RemindYear", SqlDbType.Int,4),
					new SqlParameter("@RemindStart", SqlDbType.DateTime,8),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1)};
            // Same index layout as Add: index 0 is the WHERE key and indexes 1 to 49 feed the SET
            // list, so the SQL, the array and these assignments must be edited together.
            parameters[0].Value = model.InsiderID;
            parameters[1].Value = model.ShopID;
            parameters[2].Value = model.CardCatalogID;
            parameters[3].Value = model.InsiderCurIntegral;
            parameters[4].Value = model.InsiderAddUpIntegral;
            parameters[5].Value = model.BookDate;
            parameters[6].Value = model.ComeSource;
            parameters[7].Value = model.AreaName;
            parameters[8].Value = model.FamilyAddress;
            parameters[9].Value = model.MarryDate;
            parameters[10].Value = model.ManName;
            parameters[11].Value = model.ManQQ;
            parameters[12].Value = model.ManPhone;
            parameters[13].Value = model.ManMSN;
            parameters[14].Value = model.ManBirthday;
            parameters[15].Value = model.ManEmail;
            parameters[16].Value = model.WomanName;
            parameters[17].Value = model.WomanQQ;
            parameters[18].Value = model.WomanPhone;
            parameters[19].Value = model.WomanMSN;
            parameters[20].Value = model.WomanBirthday;
            parameters[21].Value = model.WomanEmail;
            parameters[22].Value = model.Member1;
            parameters[23].Value = model.Member2;
            parameters[24].Value = model.Member3;
            parameters[25].Value = model.Member4;
            parameters[26].Value = model.Member5;
            parameters[27].Value = model.Member6;
            parameters[28].Value = model.Member7;
            parameters[29].Value = model.Member8;
            parameters[30].Value = model.Member9;
            parameters[31].Value = model.Member10;
            parameters[32].Value = model.Member11;
            parameters[33].Value = model.Member12;
            parameters[34].Value = model.Member13;
            parameters[35].Value = model.Member14;
            parameters[36].Value = model.Member15;
            parameters[37].Value = model.Member16;
            parameters[38].Value = model.SavePath;
            parameters[39].Value = model.CommendMan;
            parameters[40].Value = model.SumConsumeTime;
            parameters[41].Value = model.SumConsumeMoney;
            parameters[42].Value = model.Remark;
            parameters[43].Value = model.RemindWhether;
            parameters[44].Value = model.RemindYear;
            parameters[45].Value = model.RemindStart;
            parameters[46].Value = model.Inf1;
            parameters[47].Value = model.Inf2;
            parameters[48].Value = model.Inf3;
            parameters[49].Value = model.Inf4;

            // Every non-key column is overwritten from the model. A caller changing a few fields
            // should therefore load the full record first, for example through GetModel, and
            // change only the needed properties.
            DbHelperSQL.ExecuteSql(strSql.ToString(), parameters);
        }
        /// <summary>
        /// 将会员的账户号改变。
        /// </summary>
        /// <param name="OldInsiderID">要改变的ID</param>
        /// <param name="NewInsiderID">新的ID</param>
        public void UpdateID(string OldInsiderID,string NewInsiderID)
        {
            // The statements are collected as plain strings and handed to ExecuteSqlTran as an
            // ArrayList of SQL text. For that reason the IDs are quoted into the text rather than
            // passed as parameters.
            System.Collections.ArrayList strSQLList = new System.Collections.ArrayList();
            // Both IDs pass through EscapeSql before being placed inside '...' literals below.
            // Without it, a quote in an ID would end the literal early.
            string oldID = EscapeSql(OldInsiderID);
            string newID = EscapeSql(NewInsiderID);

            //包房开台
            strSQLList.Add(string.Format("Update Insider Set InsiderID ='{0}',Inf1='' " +
                "Where InsiderID = '{1}'", newID, oldID));

            // After the Insider row itself is renamed and its Inf1 cleared, each related table
            // gets the same rename. The rename is limited to rows flagged WhetherInsider = 1, so
            // customer rows not marked as members keep their IDs even if the text matches.
            strSQLList.Add(string.Format("Update SuiteOrder Set CustomerID ='{0}' " +
                "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));


            //长台开台
            strSQLList.Add(string.Format("Update SingleOrder Set CustomerID ='{0}' " +
                "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));


            //会员赠送
            strSQLList.Add(string.Format("Update InsiderPresent Set CustomerID ='{0}' " +
                "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));


            //资金收入
            strSQLList.Add(string.Format("Update FinanceMainMoneyIn Set CustomerID ='{0}' " +
               "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));

            //资金支出
            strSQLList.Add(string.Format("Update FinanceMainMoneyOut Set CustomerID ='{0}' " +
               "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));

            //提醒
            strSQLList.Add(string.Format("Update Remind Set CustomerID ='{0}' " +
               "Where CustomerID = '{1}' And WhetherInsider = 1", newID, oldID));

            // All seven statements go to the helper in one call, in list order, so the Insider row
            // is renamed first and the related tables after. For example, renaming V000001 to
            // V000099 rewrites the member row and every flagged order, gift, finance and reminder
            // row that pointed at V000001.
            DbHelperSQL.ExecuteSqlTran(strSQLList);

        }

        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string EscapeSql(string value)
        {
            // Doubles each single quote, which is how T-SQL escapes a quote inside a string
            // literal: a'b becomes a''b. A null input is returned as null, and string.Format then
            // renders it as empty text.
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// 删除一条数据
        /// </summary>
        public bool Delete(string InsiderID)
        {

            //当包房台已经使用过是不允许删除
            StringBuilder strSql0 = new StringBuilder();
            // First guard: any SuiteOrder row for this member blocks deletion. select * fetches
            // whole rows only so their count can be checked.
            strSql0.Append("select * From SuiteOrder");
            strSql0.Append(" Where CustomerID = @insiderID And WhetherInsider = 1");

            SqlParameter[] parameters0 = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50)};

            parameters0[0].Value = InsiderID;

            DataSet ds0 = DbHelperSQL.Query(strSql0.ToString(), parameters0);
            // Returning false here means no delete was attempted. Callers cannot tell a blocked
            // delete from a failed one, because both give false.
            if (ds0.Tables[0].Rows.Count > 0)
            {
                return false;
            }

            //当长驻台已经使用过是不允许删除
            strSql0 = new StringBuilder();
            // Second guard, with the same shape as the first but against SingleOrder. Each guard
            // uses its own new builder and parameter array.
            strSql0.Append("select * From SingleOrder");
            strSql0.Append(" Where CustomerID = @insiderID And WhetherInsider = 1");

            SqlParameter[] parameters0First = {
					new SqlParameter("@insiderID", SqlDbType.VarChar,50)};

            parameters0First[0].Value = InsiderID;

            ds0 = DbHelperSQL.Query(strSql0.ToString(), parameters0First);
            if (ds0.Tables[0].Rows.Count > 0)
            {
                return false;
            }

            //当赠送积分中有这个账户的时候
            strSql0 = new StringBuilder();
            // Third guard, against InsiderPresent. Only when all three lookups return no rows does
            // the method go on to delete.
            strSql0.Append("select * From InsiderPresent");
            strSql0.Append(" Where CustomerID = @insiderID And WhetherInsider = 1");

            SqlParameter[] parameters0Second = {
					new SqlParameter("@insiderID", SqlDbType.VarChar,50)};

            parameters0Second[0].Value = InsiderID;

            ds0 = DbHelperSQL.Query(strSql0.ToString(), parameters0Second);
            if (ds0.Tables[0].Rows.Count > 0)
            {
                return false;
            }



            StringBuilder strSql =new StringBuilder();
            strSql.Append("delete Insider ");
            strSql.Append(" where InsiderID=@InsiderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@InsiderID", SqlDbType.VarChar,50)			};
            parameters[0].Value = InsiderID;
            try
            {
                // The affected-row count is ignored, so true is also returned when the call
                // completes but no Insider row had this ID.
                DbHelperSQL.ExecuteSql(strSql.ToString(),parameters); ;
                return true;
            }
            catch
            {
                // Any exception from the delete call is swallowed and reported as false.
                return false;
            }

        }

        #endregion  BasicMethod

        #region  ExtensionMethod

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.Insider GetModel(string insiderID)
        {
            StringBuilder strSql = new StringBuilder();
            // The comma join with the WHERE condition acts as an inner join. A member whose
            // CardCatalogID has no row in InsiderCardCatalog is therefore not found, and the
            // method returns null.
            strSql.Append("select Insider.*,InsiderCardCatalog.CatalogName From Insider,InsiderCardCatalog");
            strSql.Append(" where Insider.CardCatalogID = InsiderCardCatalog.CardCatalogID And insiderID=@insiderID ");
            SqlParameter[] parameters = {
					new SqlParameter("@insiderID", SqlDbType.Char)			};
            parameters[0].Value = insiderID;

            DataSet ds = DbHelperSQL.Query(strSql.ToString(), parameters);
            if (ds.Tables[0].Rows.Count > 0)
            {
                // Only the first row is mapped, since the ID is expected to pick out a single
                // member.
                return GetModel(ds.Tables[0].Rows[0]);
            }
            else
            {
                return null;
            }
        }

        //获得数据列表
        public DataSet GetDataSet(string strWhere)
        {
            StringBuilder strSql = new StringBuilder();
            strSql.Append("select Insider.*,InsiderCardCatalog.CatalogName ");
            strSql.Append(" FROM Insider,InsiderCardCatalog Where Insider.CardCatalogID = InsiderCardCatalog.CardCatalogID ");

            // An empty or all-space filter adds nothing. A null filter makes Trim throw
            // NullReferenceException, so callers pass "" when they want no filter.
            if (strWhere.Trim() != "")
            {
                // The caller's text is inserted as SQL, wrapped in parentheses so that an OR
                // inside it is combined with the join condition as a whole. Example: "ShopID='S1'
                // or ShopID='S2'" yields "... and (ShopID='S1' or ShopID='S2')". CardCatalogID
                // exists in both tables, so a filter on it needs the Insider. prefix.
                strSql.Append(" and (" + strWhere + ")");
            }
            // Runs without parameters, because the filter arrives as finished SQL text.
            return DbHelperSQL.Query(strSql.ToString());
        }

        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.Insider> GetList(string strWhere)
        {

            // Composes two steps: GetDataSet builds and runs the joined query, and the private
            // overload turns each row into a model.
            return GetList(GetDataSet(strWhere));
        }


        /// <summary>
        /// 获得数据列表
        /// </summary>
        private IList<MELSALIN.Model.Insider> GetList(DataSet ds)
        {
            List<MELSALIN.Model.Insider> modelList = new List<MELSALIN.Model.Insider>();
            // No rows gives an empty list, never null. Each model is built by the DataRow overload
            // of GetModel.
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                modelList.Add(GetModel(row));
            }
            return modelList;
        }

        /// <summary>
        /// 返回Model
        /// </summary>
        private MELSALIN.Model.Insider GetModel(DataRow row)
        {
            // Each column is read by name, so this works for any row that contains these columns,
            // including the Insider.* results of both queries above. A missing column among these
            // makes the DataRow indexer throw.
            MELSALIN.Model.Insider model = new MELSALIN.Model.Insider();

            model.InsiderID = ConvertObject.GetString(row["InsiderID"]);
            model.ShopID = ConvertObject.GetString(row["ShopID"]);
            model.CardCatalogID = ConvertObject.GetString(row["CardCatalogID"]);
            // ConvertObject converts each raw value to the property's type: GetInt for the integer
            // columns, GetDecimal for the money total, GetBool for the bit flag and GetDateTime
            // for BookDate and RemindStart, while MarryDate and the birthdays stay strings.
            model.InsiderCurIntegral = ConvertObject.GetInt(row["InsiderCurIntegral"]);
            model.InsiderAddUpIntegral = ConvertObject.GetInt(row["InsiderAddUpIntegral"]);
            model.BookDate = ConvertObject.GetDateTime(row["BookDate"]);
            model.ComeSource = ConvertObject.GetString(row["ComeSource"]);
            model.AreaName = ConvertObject.GetString(row["AreaName"]);
            model.FamilyAddress = ConvertObject.GetString(row["FamilyAddress"]);
            model.MarryDate = ConvertObject.GetString(row["MarryDate"]);
            model.ManName = ConvertObject.GetString(row["ManName"]);
            model.ManQQ = ConvertObject.GetString(row["ManQQ"]);
            model.ManPhone = ConvertObject.GetString(row["ManPhone"]);
            model.ManMSN = ConvertObject.GetString(row["ManMSN"]);
            model.ManBirthday = ConvertObject.GetString(row["ManBirthday"]);
            model.ManEmail = ConvertObject.GetString(row["ManEmail"]);
            model.WomanName = ConvertObject.GetString(row["WomanName"]);
            model.WomanQQ = ConvertObject.GetString(row["WomanQQ"]);
            model.WomanPhone = ConvertObject.GetString(row["WomanPhone"]);
            model.WomanMSN = ConvertObject.GetString(row["WomanMSN"]);
            model.WomanBirthday = ConvertObject.GetString(row["WomanBirthday"]);
            model.WomanEmail = ConvertObject.GetString(row["WomanEmail"]);
            model.Member1 = ConvertObject.GetString(row["Member1"]);
            model.Member2 = ConvertObject.GetString(row["Member2"]);
            model.Member3 = ConvertObject.GetString(row["Member3"]);
            model.Member4 = ConvertObject.GetString(row["Member4"]);
            model.Member5 = ConvertObject.GetString(row["Member5"]);
            model.Member6 = ConvertObject.GetString(row["Member6"]);
            model.Member7 = ConvertObject.GetString(row["Member7"]);
            model.Member8 = ConvertObject.GetString(row["Member8"]);
            model.Member9 = ConvertObject.GetString(row["Member9"]);
            model.Member10 = ConvertObject.GetString(row["Member10"]);
            model.Member11 = ConvertObject.GetString(row["Member11"]);
            model.Member12 = ConvertObject.GetString(row["Member12"]);
            model.Member13 = ConvertObject.GetString(row["Member13"]);
            model.Member14 = ConvertObject.GetString(row["Member14"]);
            model.Member15 = ConvertObject.GetString(row["Member15"]);
            model.Member16 = ConvertObject.GetString(row["Member16"]);
            model.SavePath = ConvertObject.GetString(row["SavePath"]);
            model.CommendMan = ConvertObject.GetString(row["CommendMan"]);
            model.SumConsumeTime = ConvertObject.GetInt(row["SumConsumeTime"]);
            model.SumConsumeMoney = ConvertObject.GetDecimal(row["SumConsumeMoney"]);
            model.Remark = ConvertObject.GetString(row["Remark"]);
            model.RemindWhether = ConvertObject.GetBool(row["RemindWhether"]);
            model.RemindYear = ConvertObject.GetInt(row["RemindYear"]);
            model.RemindStart = ConvertObject.GetDateTime(row["RemindStart"]);
            model.Inf1 = ConvertObject.GetString(row["Inf1"]);
            model.Inf2 = ConvertObject.GetString(row["Inf2"]);
            model.Inf3 = ConvertObject.GetString(row["Inf3"]);
            model.Inf4 = ConvertObject.GetString(row["Inf4"]);

            try
            {
                // CatalogName comes from the joined InsiderCardCatalog table, not from Insider. If
                // a row lacks that column, the indexer throws and the catch sets an empty name
                // instead of failing the whole mapping.
                model.CardCatalogName = ConvertObject.GetString(row["CatalogName"]);
            }
            catch
            {
                model.CardCatalogName = "";
            }
            

            return model;
        }
        #endregion ExtensionMethod

    }
}
