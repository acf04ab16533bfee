/*
 * Holds one deduction setting as seven get/set properties, each backed by a private field, with no
 * checks or logic. A new instance starts with null strings and zero decimals. The [Serializable]
 * attribute lets binary formatters copy the private fields by name, so renaming a field changes
 * the stored form.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class DeductSetupShopDepartment
	{
		private string _deductid;
        /// <summary>
        /// ID
        /// </summary>
        public string DeductID
        {
            set{ _deductid=value;}
            get{return _deductid;}
        }
		private string _shopid;
        /// <summary>
        /// 门市ID
        /// </summary>
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		private string _headshiptype;
        /// <summary>
        /// 岗位
        /// </summary>
        public string HeadshipType
        {
            set{ _headshiptype=value;}
            get{return _headshiptype;}
        }
		/// <summary>
		/// Nothing here checks that MinTask is at most MaxTask, so any ordering between the two
		/// bounds must be kept by whoever sets them.
		/// </summary>
		private decimal _mintask;
        public decimal MinTask
        {
            set{ _mintask=value;}
            get{return _mintask;}
        }
		private decimal _maxtask;
        public decimal MaxTask
        {
            set{ _maxtask=value;}
            get{return _maxtask;}
        }
		/// <summary>
		/// DeductType is free text, so code that branches on it must match the exact spelling and
		/// case that was stored.
		/// </summary>
		private string _deducttype;
        /// <summary>
        /// 扣款类型
        /// </summary>
        public string DeductType
        {
            set{ _deducttype=value;}
            get{return _deducttype;}
        }
		private decimal _deductvalue;
        public decimal DeductValue
        {
            set{ _deductvalue=value;}
            get{return _deductvalue;}
        }
	}
}
