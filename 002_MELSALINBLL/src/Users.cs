/*
 * Business logic for operator accounts. It provides basic record operations, password change,
 * lookup by shop and user name, and a login check that returns an AuthenticationResult. Name
 * lookups build a condition with both values escaped by SqlSafe and use the first matching row.
 * Permission checks go to the UserPurview business class.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.Common;
using MELSALIN.Model;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
namespace MELSALIN.BLL
{
    /// <summary>
    /// 登录操作员档案
    /// </summary>
    public class Users
    {
        /// <summary>
        /// Data-access object for operator records, made by the factory for each instance.
        /// </summary>
        private readonly MELSALIN.IDAL.IUsers dal = MELSALIN.DALFactory.DataAccess.CreateUsers();
        public Users()
        { }
        public bool Exists(string UserID)
        {
            return dal.Exists(UserID);
        }
        public void Add(MELSALIN.Model.Users model)
        {
            dal.Add(model);
        }
        public void Update(MELSALIN.Model.Users model)
        {
            dal.Update(model);
        }
        public void Delete(string UserID)
        {
            dal.Delete(UserID);
        }
        public MELSALIN.Model.Users GetModel(string UserID)
        {

            return dal.GetModel(UserID);
        }
        public DataSet GetDataSet(string strWhere)
        {
            return dal.GetDataSet(strWhere);
        }

        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得记录列表
        /// </summary>
        public IList<MELSALIN.Model.Users> GetList(string strWhere)
        {
            IList<MELSALIN.Model.Users> list = dal.GetList(strWhere);
            return list;
        }

        public IList<MELSALIN.Model.Users> GetAllList()
        {
            return GetList("");
        }

        /// <summary>
        /// Loops on the server timestamp until no user has that UserID.
        /// </summary>
        public string GetMaxID()
        {
            MELSALIN.Common.ServerParameter sp = new MELSALIN.Common.ServerParameter();
            string strMaxID = "";

            do
            {
                strMaxID = sp.GetServerDateTimeString();
            } while (dal.Exists(strMaxID));

            return strMaxID;
        }

        /// <summary>
        /// Loads the user, replaces UserPwd with NewPwd exactly as given, and writes the record
        /// back. Authentication compares the stored value with the result of StringPlus.Md5Encrypt,
        /// so the value stored here must be in that form for a later login to pass.
        /// </summary>
        public void UpdatePwd(string UserID, string NewPwd)
        {
            MELSALIN.Model.Users mdlUser = dal.GetModel(UserID);
            mdlUser.UserPwd = NewPwd;
            dal.Update(mdlUser);
        }

        #region 业务公用方法
        /// <summary>
        /// Result of Authentication: no such user, account frozen, wrong password, or success.
        /// </summary>
        public enum AuthenticationResult
        {
            UserNoExist, AccountNotActive, PwdNotRight, ValidatePass
        }

        /// <summary>
        /// Doubles single quotes so a name like D'Arcy stays inside its SQL literal; null passes
        /// through.
        /// </summary>
        private static string SqlSafe(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// True when at least one user in the shop has exactly this user name.
        /// </summary>
        public bool Exists(string ShopID, string  UserName)
        {
            IList<MELSALIN.Model.Users> list = this.GetList("ShopID ='" + SqlSafe(ShopID) + "' and UserName = '" + SqlSafe(UserName) + "'");
            if (list.Count > 0)
                return true;
            return false;
        }

        public MELSALIN.Model.Users GetModel(string ShopID, string UserName)
        {
            IList<MELSALIN.Model.Users> list = this.GetList("ShopID ='" + SqlSafe(ShopID) + "' and UserName = '" + SqlSafe(UserName) + "'");
            if (list.Count > 0)
                return list[0];
            return null;
        }

        /// <summary>
        /// The order of checks sets the result: an unknown name gives UserNoExist and a frozen
        /// account gives AccountNotActive, both before the password is looked at.
        /// </summary>
        public AuthenticationResult Authentication(string ShopID, string UserName, string UserPwd)
        {
            IList<MELSALIN.Model.Users> list = this.GetList("ShopID ='" + SqlSafe(ShopID) + "' and UserName = '" + SqlSafe(UserName) + "'");
            // Only the first matching row is used if a shop has duplicate user names.
            if (list.Count > 0)
            {
                MELSALIN.Model.Users mdlUser = list[0];
                if (mdlUser.WhetherFreeze == false)
                {
                    // Both sides are trimmed. The input password is passed through
                    // StringPlus.Md5Encrypt and compared with the stored text, so plain-text
                    // stored passwords never match.
                    if (mdlUser.UserPwd.Trim() == MELSALIN.Common.StringPlus.Md5Encrypt(UserPwd.Trim()))
                        return AuthenticationResult.ValidatePass;
                    else
                        return AuthenticationResult.PwdNotRight;
                }
                return AuthenticationResult.AccountNotActive;
            }
            return AuthenticationResult.UserNoExist;
        }

        /// <summary>
        /// Returns whatever UserPurview.Exists reports for this user and permission pair.
        /// </summary>
        public bool HasPurviewID(string UserID, string PurviewID)
        {
            MELSALIN.BLL.UserPurview bllPu = new UserPurview();
            if (bllPu.Exists(UserID, PurviewID))
                return true;
            else
                return false;
        }
        #endregion 
    }
}
