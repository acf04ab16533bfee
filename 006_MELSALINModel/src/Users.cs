/*
 * Holds one user account for a shop as ten serializable properties. It has an ID, a name, a
 * password string, a real name, a position, two flags, a remark and one spare slot. Nothing here
 * checks any value, and a new instance starts with null strings and both flags false.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class Users
	{
		private string _userid;
        public string UserID
        {
            set{ _userid=value;}
            get{return _userid;}
        }
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _username;
        public string UserName
        {
            set{ _username=value;}
            get{return _username;}
        }
		/// <summary>
		/// UserPwd returns exactly the string that was assigned. No hashing, trimming or comparison
		/// happens in this class.
		/// </summary>
		private string _userpwd;
        public string UserPwd
        {
            set{ _userpwd=value;}
            get{return _userpwd;}
        }
		private string _truename;
        public string TrueName
        {
            set{ _truename=value;}
            get{return _truename;}
        }
		private string _headship;
        public string Headship
        {
            set{ _headship=value;}
            get{return _headship;}
        }

		/// <summary>
		/// WhetherFreeze starts as false, so an account built without setting it reads as not
		/// frozen.
		/// </summary>
		private bool _whetherfreeze;
        public bool WhetherFreeze
        {
            set{ _whetherfreeze=value;}
            get{return _whetherfreeze;}
        }
		private bool _whetheradmin;
        /// <summary>
        ///是否管理员（所有权限）
        /// </summary>
        public bool WhetherAdmin
        {
            // WhetherAdmin also defaults to false, so admin rights must be set explicitly on each
            // instance.
            set{ _whetheradmin=value;}
            get{return _whetheradmin;}
        }
		private string _remark;
        public string Remark
        {
            set{ _remark=value;}
            get{return _remark;}
        }
		private string _inf2;
        public string Inf2
        {
            set{ _inf2=value;}
            get{return _inf2;}
        }
	}
}
