/*
 * Describes one extra item as five serializable properties: an ID, a name, a spec, an int amount
 * and a picture number.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class MakeNodeOtherWare
	{
		private string _wareid;
        public string WareID
        {
            set{ _wareid=value;}
            get{return _wareid;}
        }
		private string _warename;
        public string WareName
        {
            set{ _warename=value;}
            get{return _warename;}
        }
		private string _warespec;
        public string WareSpec
        {
            set{ _warespec=value;}
            get{return _warespec;}
        }
		/// <summary>
		/// WareAmount is an int, so fractional quantities cannot be held here. A value of 0 means
		/// unset as well as none.
		/// </summary>
		private int _wareamount;
        public int WareAmount
        {
            set{ _wareamount=value;}
            get{return _wareamount;}
        }
		/// <summary>
		/// PictureNum is a string, so values with leading zeros or letters are kept as written.
		/// </summary>
		private string _picturenum;
        public string PictureNum
        {
            set{ _picturenum=value;}
            get{return _picturenum;}
        }
	}
}
