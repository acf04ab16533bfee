/*
 * Holds one chosen photo entry for a service. It has an ID, a service ID, a photo name, a place of
 * use, an edit requirement and one spare text slot, with no logic. It has the same six properties
 * as SuiteOrderFinalDetail.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderChooseDetail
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
		/// EditClaim is free text and is stored unchanged, and it is null on a new instance.
		/// </summary>
		private string _editclaim;
        public string EditClaim
        {
            set{ _editclaim=value;}
            get{return _editclaim;}
        }
		/// <summary>
		/// Inf1 is a spare string whose meaning is set by its readers and writers.
		/// </summary>
		private string _inf1;
        public string Inf1
        {
            set{ _inf1=value;}
            get{return _inf1;}
        }
	}
}
