/*
 * Links a member ID and an int photo number to raw image bytes, with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class InsiderPhoto
	{
		private string _insiderid;
        public string InsiderID
        {
            set{ _insiderid=value;}
            get{return _insiderid;}
        }
		private int _photoid;
        public int PhotoID
        {
            set{ _photoid=value;}
            get{return _photoid;}
        }
		/// <summary>
		/// The setter stores the caller's array reference rather than a copy, so mutating that
		/// array later changes PhotoImage too.
		/// </summary>
		private byte[] _photoimage;
        public byte[] PhotoImage
        {
            set{ _photoimage=value;}
            get{return _photoimage;}
        }
	}
}
