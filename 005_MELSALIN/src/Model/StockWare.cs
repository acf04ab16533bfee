/*
 * A serializable entity for one StockWare row, with one private field per property. The DAL fills
 * Price from the computed GetWarePrice result rather than from a stored column.
 */
using System;
namespace MELSALIN.Model
{
	/// <summary>
	/// StockWare:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public class StockWare
	{
		public StockWare()
		{}
		#region Model
		private string _iD;
		private string _wareID;
		private string _wareName;
		private string _unit;
		private string _material;
		private string _spec;
		/// <summary>
		/// ACount holds the stored quantity when read, but SqlToTransactionUpdate treats it as an
		/// amount to add.
		/// </summary>
		private decimal _aCount;
		private string _uniteField;
        /// <summary>
        /// This field has no column in the table. It is set only from the Price alias in the DAL
        /// queries.
        /// </summary>
        private decimal _price;
		public string ID
		{
			set{ _iD=value;}
			get{return _iD;}
		}
		public string WareID
		{
			set{ _wareID=value;}
			get{return _wareID;}
		}
		public string WareName
		{
			set{ _wareName=value;}
			get{return _wareName;}
		}
		public string Unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		public string Material
		{
			set{ _material=value;}
			get{return _material;}
		}
		public string Spec
		{
			set{ _spec=value;}
			get{return _spec;}
		}
		public decimal ACount
		{
			set{ _aCount=value;}
			get{return _aCount;}
		}
		public string UniteField
		{
			set{ _uniteField=value;}
			get{return _uniteField;}
        }

        public Decimal Price
        {
            set { _price = value; }
            get { return _price; }
        }
		#endregion Model

	}
}
