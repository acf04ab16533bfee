/*
 * Holds one final photo entry for a service with the same six properties as
 * SuiteOrderChooseDetail. This lets a record be copied between the two classes one property at a
 * time without any conversion.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderFinalDetail
	{
		private string _id;
        /// <summary>
        /// ID
        /// </summary>
        public string ID
        {
            set{ _id=value;}
            get{return _id;}
        }
		private string _serviceid;
        public string ServiceID
        {
            set{ _serviceid=value;}
            get{return _serviceid;}
        }
		private string _photoname;
        public string PhotoName
        {
            set{ _photoname=value;}
            get{return _photoname;}
        }
		private string _usewhere;
        public string UseWhere
        {
            set{ _usewhere=value;}
            get{return _usewhere;}
        }
		/// <summary>
		/// EditClaim is free text and is stored unchanged.
		/// </summary>
		private string _editclaim;
        public string EditClaim
        {
            set{ _editclaim=value;}
            get{return _editclaim;}
        }
		/// <summary>
		/// Inf1 is a spare string whose meaning comes only from the code that uses it.
		/// </summary>
		private string _inf1;
        public string Inf1
        {
            set{ _inf1=value;}
            get{return _inf1;}
        }
	}
}
