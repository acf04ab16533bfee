/*
 * Holds one item handed over for a service as seven serializable properties. It has item details,
 * an int count and the ID of an earlier record that it refers back to.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SuiteOrderTakeGoodOtherWare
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
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		private string _waresize;
        public string WareSize
        {
            set{ _waresize=value;}
            get{return _waresize;}
        }
		private string _warephotoid;
        public string WarePhotoID
        {
            set{ _warephotoid=value;}
            get{return _warephotoid;}
        }
		/// <summary>
		/// WareCount is an int that starts at 0, and it is not checked against any other record's
		/// count.
		/// </summary>
		private int _warecount;
        public int WareCount
        {
            set{ _warecount=value;}
            get{return _warecount;}
        }
		/// <summary>
		/// OldMarkNodeID is only a string. Nothing here checks that the record it names exists.
		/// </summary>
		private string _oldmarknodeid;
        public string OldMarkNodeID
        {
            set{ _oldmarknodeid=value;}
            get{return _oldmarknodeid;}
        }
	}
}
