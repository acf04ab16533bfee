/*
 * Holds one shop's settings as thirteen string properties: a shop ID, two photo paths and ten
 * spare slots, Inf0 to Inf9. Every value is a string that is null until set, and none is parsed,
 * validated or given a default here. The meaning of each spare slot is fixed only by the code that
 * reads and writes it, so changing what one slot holds means checking every reader.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class Parameter
	{
		private string _shopid;
        public string ShopID
        {
            set{ _shopid=value;}
            get{return _shopid;}
        }
		/// <summary>
		/// OutPhotoPath and FtpPhotoPath are stored exactly as given. No trailing separator is
		/// added or stripped and no path format is checked, so callers that join them with file
		/// names must handle separators themselves.
		/// </summary>
		private string _outphotopath;
        public string OutPhotoPath
        {
            set{ _outphotopath=value;}
            get{return _outphotopath;}
        }
		private string _ftpphotopath;
        public string FtpPhotoPath
        {
            set{ _ftpphotopath=value;}
            get{return _ftpphotopath;}
        }
		/// <summary>
		/// Unlike the other model classes, the spare slots here start at Inf0, so this class has
		/// ten of them.
		/// </summary>
		private string _inf0;
        public string Inf0
        {
            set{ _inf0=value;}
            get{return _inf0;}
        }
		private string _inf1;
        public string Inf1
        {
            set{ _inf1=value;}
            get{return _inf1;}
        }
		private string _inf2;
        public string Inf2
        {
            set{ _inf2=value;}
            get{return _inf2;}
        }
		private string _inf3;
        public string Inf3
        {
            set{ _inf3=value;}
            get{return _inf3;}
        }
		private string _inf4;
        public string Inf4
        {
            set{ _inf4=value;}
            get{return _inf4;}
        }
		private string _inf5;
        public string Inf5
        {
            set{ _inf5=value;}
            get{return _inf5;}
        }
		private string _inf6;
        public string Inf6
        {
            set{ _inf6=value;}
            get{return _inf6;}
        }
		private string _inf7;
        public string Inf7
        {
            set{ _inf7=value;}
            get{return _inf7;}
        }
		private string _inf8;
        public string Inf8
        {
            set{ _inf8=value;}
            get{return _inf8;}
        }
		private string _inf9;
        public string Inf9
        {
            set{ _inf9=value;}
            get{return _inf9;}
        }
	}
}
