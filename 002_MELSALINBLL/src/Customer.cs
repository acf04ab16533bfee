/*
 * Customer records are added, changed, deleted and looked up by passing each call to one ICustomer
 * data object, made once per instance by DataAccess.CreateCustomer. New IDs are taken from the
 * server's date-time string and requested again while a customer with that ID already exists. The
 * array searches turn each non-empty form field into an And clause. Text goes through
 * SqlText.Quote, and numeric comparisons go through Comparison. The finished condition is then
 * passed to dal.GetList. The two-argument search either builds a shorter name-and-phone condition
 * or falls back to the full eleven-field search.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data;
using System.Globalization;
using MELSALIN.IDAL;
using MELSALIN.DALFactory;
using MELSALIN.Model;
namespace MELSALIN.BLL
{
	/// <summary>
	/// 业务层
	/// </summary>
	public class Customer
	{
		#region  构造函数
		/// <summary>
		/// Every method of this instance goes through this single data object, which is created
		/// when the Customer is constructed.
		/// </summary>
		private readonly ICustomer dal = DataAccess.CreateCustomer();
		public Customer()
		{}
		#endregion  成员方法
		
		#region  具体方法


        /// <summary>
        /// 获取最大~ID
        /// </summary>
        /// <returns></returns>
        public string GetMaxID()
        {
            ServerParameter MyServerParameter = new ServerParameter();
            string MyNewID = "";
            do
            {
                // Each pass asks the server for its current date-time string. The loop repeats
                // only while a customer already holds that ID, so the returned value was unused
                // when it was checked.
                MyNewID = MyServerParameter.GetServerDateTimeString();
            } while (dal.Exists(MyNewID));
            return MyNewID;
        }

       	/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string CustomerID)
		{
			return dal.Exists(CustomerID);
		}

		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Customer model)
		{
			dal.Add(model);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Customer model)
		{
			dal.Update(model);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public bool Delete(string CustomerID)
		{
			
			return dal.Delete(CustomerID);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Customer GetModel(string CustomerID)
		{
			return dal.GetModel(CustomerID);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetDataSet(string strWhere)
		{
			return dal.GetDataSet(strWhere);
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetAllDataSet()
		{
			return dal.GetDataSet("");
		}

		/// <summary>
		/// 获得数据实体列表
		/// </summary>
		public IList<MELSALIN.Model.Customer> GetList(string strWhere)
		{
			return dal.GetList(strWhere);
		}
		/// <summary>
		/// 按查询条件获得数据实体列表
		/// </summary>
		/// <returns></returns>
        public IList<Model.Customer> GetList(string[] strFindWhere)
        {
            // The array is positional and must hold at least eleven entries, indexes 0 to 10 in
            // the order read here; a shorter array throws IndexOutOfRangeException. An empty
            // string in a slot means that field adds no condition.
            string MyShopID = strFindWhere[0];
            string MyManName = strFindWhere[1];
            string MyWomanName = strFindWhere[2];
            string MyManPhone = strFindWhere[3];
            string MyWomanPhone = strFindWhere[4];
            string MyComeSource = strFindWhere[5];
            string MyAreaName = strFindWhere[6];
            string MySumConsumeTime = strFindWhere[7];
            string MySumConsumeMoney = strFindWhere[8];
            string MySmallBookDate = strFindWhere[9];
            string MyLargeBookDate = strFindWhere[10];
            System.Text.StringBuilder MyStrFindWhere = new System.Text.StringBuilder();
            // Starting with 1=1 lets every later clause begin with And, and matches all rows when
            // every field is empty.
            MyStrFindWhere.Append("1=1");
            // The shop clause is skipped when the shop model reports WhetherHead, so a head shop's
            // search covers customers of every shop. The check costs one extra shop lookup per
            // search.
            if (MyShopID != "" && !new Shop().GetModel(MyShopID).WhetherHead) 
            {
                MyStrFindWhere.Append(string.Format(" And ShopID ='{0}'", SqlText.Quote(MyShopID)));
            }
            if (MyManName != "")
            {
                // Names match anywhere in the column through like '%...%'. The phone, source and
                // area fields below must match exactly.
                MyStrFindWhere.Append(string.Format(" And ManName like '%{0}%'", SqlText.Quote(MyManName)));
            }
            if (MyWomanName != "")
            {
                MyStrFindWhere.Append(string.Format(" And WomanName like '%{0}%'", SqlText.Quote(MyWomanName)));
            }
            if (MyManPhone != "")
            {
                MyStrFindWhere.Append(string.Format(" And ManPhone ='{0}'", SqlText.Quote(MyManPhone)));
            }
            if (MyWomanPhone != "")
            {
                MyStrFindWhere.Append(string.Format(" And WomanPhone ='{0}'", SqlText.Quote(MyWomanPhone)));
            }
            if (MyComeSource != "")
            {
                MyStrFindWhere.Append(string.Format(" And ComeSource = '{0}'", SqlText.Quote(MyComeSource)));
            }
            if (MyAreaName != "")
            {
                MyStrFindWhere.Append(string.Format(" And AreaName ='{0}'", SqlText.Quote(MyAreaName)));
            }
            if (MySumConsumeTime != "")
            {
                // Comparison supplies both operator and number, so the input '>= 3' yields 'And
                // SumConsumeTime >= 3'. Input it cannot read raises FormatException before any
                // query runs.
                MyStrFindWhere.Append(string.Format(" And SumConsumeTime {0}", Comparison(MySumConsumeTime)));
            }
            if (MySumConsumeMoney != "")
            {
                MyStrFindWhere.Append(string.Format(" And SumConsumeMoney {0}", Comparison(MySumConsumeMoney)));
            }
            if (MySmallBookDate != "")
            {
                // The two booking-date bounds are inclusive and are sent as typed text inside
                // quotes. Either bound may be given alone for an open-ended range.
                MyStrFindWhere.Append(string.Format(" And BookDate >= '{0}'", SqlText.Quote(MySmallBookDate)));
            }
            if (MyLargeBookDate != "")
            {
                MyStrFindWhere.Append(string.Format(" And BookDate <= '{0}'", SqlText.Quote(MyLargeBookDate)));
            }
            return dal.GetList(MyStrFindWhere.ToString());
        }
        /// <summary>
        /// 解析比较运算符与数值
        /// </summary>
        private static string Comparison(string value)
        {
            // Splits trimmed user text into a leading operator and a number, and returns them as
            // 'operator number'. Text with no known operator at its start, such as a bare '5',
            // reaches the throw below.
            string MyText = value.Trim();
            // The two-character operators come before '=', '>' and '<', so '>=5' is not read as
            // '>' followed by the unparsable '=5'.
            string[] MyOperators = { ">=", "<=", "<>", "!=", "=", ">", "<" };
            foreach (string MyOperator in MyOperators)
            {
                if (MyText.StartsWith(MyOperator, StringComparison.Ordinal))
                {
                    // NumberStyles.Number with the invariant culture accepts a sign, a dot decimal
                    // and comma group separators, so '> 1,500.5' becomes '> 1500.5'. An empty or
                    // non-numeric remainder makes decimal.Parse throw FormatException.
                    decimal MyNumber = decimal.Parse(MyText.Substring(MyOperator.Length).Trim(), NumberStyles.Number, CultureInfo.InvariantCulture);
                    return MyOperator + " " + MyNumber.ToString(CultureInfo.InvariantCulture);
                }
            }
            throw new FormatException();
        }
        /// <summary>
        /// 按查询条件获得数据实体列表
        /// </summary>
        /// <returns></returns>
        public IList<Model.Customer> GetList(string[] strFindWhere, bool WhetherFindNotManage)
        {
            // When the flag is true, only the first four array slots are read and the shop clause
            // is added without the head-shop check. When it is false, the call runs the
            // eleven-field search above.
            if (WhetherFindNotManage)
            {
                string MyShopID = strFindWhere[0];
                string MyManName = strFindWhere[1];
                string MyWomanName = strFindWhere[2];
                string MyPhone = strFindWhere[3];
                System.Text.StringBuilder MyStrFindWhere = new System.Text.StringBuilder();
                MyStrFindWhere.Append("1=1");
                if (MyShopID != "")
                {
                    MyStrFindWhere.Append(string.Format(" And ShopID ='{0}'", SqlText.Quote(MyShopID)));
                }
                if (MyManName != "")
                {
                    MyStrFindWhere.Append(string.Format(" And ManName like '%{0}%'", SqlText.Quote(MyManName)));
                }
                if (MyWomanName != "")
                {
                    MyStrFindWhere.Append(string.Format(" And WomanName like '%{0}%'", SqlText.Quote(MyWomanName)));
                }
                if (MyPhone != "")
                {
                    // One phone value matches as a substring of either the man's or the woman's
                    // phone. The Or is bracketed so it stays inside the And chain.
                    MyStrFindWhere.Append(string.Format(" And (ManPhone like '%{0}%' Or WomanPhone like '%{1}%')", SqlText.Quote(MyPhone), SqlText.Quote(MyPhone)));
                }
                return dal.GetList(MyStrFindWhere.ToString());
            }
            else
            {
                return GetList(strFindWhere);
            }
        }
		/// <summary>
		/// 获得数据实体列表
		/// </summary>
		public IList<MELSALIN.Model.Customer> GetAllList()
		{
			// The empty literal is a string, so this calls GetList(string) with an empty
			// condition, the same value GetAllDataSet sends, and not the array search.
			return GetList("");
		}
		#endregion
	}
}
