/*
 * Holds one numbered survey option text with an int survey type and an int display order, as four
 * serializable properties with no logic.
 */
using System;
namespace MELSALIN.Model
{
	[Serializable]
	public class SurveyBasicData
	{
		private int _datadescid;
        /// <summary>
        /// DataDescID
        /// </summary>
        public int DataDescID
        {
            set{ _datadescid=value;}
            get{return _datadescid;}
        }

		/// <summary>
		/// SurveyType is a bare int, so its values have meaning only for the code that sets and
		/// reads them.
		/// </summary>
		private int _surveytype;
        public int SurveyType
        {
            set{ _surveytype=value;}
            get{return _surveytype;}
        }
		private string _datadesc;
        public string DataDesc
        {
            set{ _datadesc=value;}
            get{return _datadesc;}
        }
		/// <summary>
		/// ShowOrder is not checked for uniqueness. When two entries share a value, their relative
		/// order depends on the sort the caller uses.
		/// </summary>
		private int _showorder;
        public int ShowOrder
        {
            set{ _showorder=value;}
            get{return _showorder;}
        }
	}
}
