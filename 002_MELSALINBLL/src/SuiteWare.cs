/*
 * Manages the wares that make up a suite and prices them. The list forms of Add and Update give
 * every row a fresh key from GetMaxID, and the list Update replaces a suite by deleting its rows
 * and inserting the new ones. The pricing methods look up each ware in WareAblum when its AblumInf
 * contains "相册" and in Ware otherwise, then sum per-unit price times amount. CalcSuiteSumPrice
 * uses list prices, while CalcWareMinPrice applies each record's discount type. WareIDAndAblumInf
 * carries the inputs for pricing a caller-supplied list instead of stored rows.
 */
using System;
using System.Data;
using System.Collections.Generic;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;
using System.Collections;
using System.Data.SqlClient;
namespace MELSALIN.BLL
{
    public class SuiteWare
    {
        /// <summary>
        /// Data-access instance for suite-ware rows; pricing also creates WareAblum, Ware and Suite
        /// business objects as needed.
        /// </summary>
        private readonly ISuiteWare dal = DataAccess.CreateSuiteWare();
        public SuiteWare()
        { }
        #region  BasicMethod

        /// <summary>
        /// 得到最大ID
        /// </summary>
        public string GetMaxID()
        {
            ServerParameter para = new ServerParameter();
            string strid = "";
            // Retries the server string until no row uses it as an ID.
            do
            {
                strid = para.GetServerDateTimeString();
            }
            while (dal.Exists(strid));
            return strid;
        }

        /// <summary>
        /// 是否存在该记录
        /// </summary>
        /// <param name="ID">编号</param>
        /// <returns>布尔值</returns>
        public bool Exists(string ID)
        {
            return dal.Exists(ID);
        }


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.SuiteWare model)
        {
            dal.Add(model);
        }

        /// <summary>
        /// 增加一组数据
        /// </summary>
        public void Add(IList<MELSALIN.Model.SuiteWare> modelList)
        {
            // Each element's ID is overwritten with a new key, so incoming IDs are ignored; the
            // previous row is already written when the next key is checked.
            foreach (MELSALIN.Model.SuiteWare TmpModel in modelList)
            {
                System.Threading.Thread.Sleep(10);
                TmpModel.ID = GetMaxID();
                dal.Add(TmpModel);

            }
        }

        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(MELSALIN.Model.SuiteWare model)
        {
            dal.Update(model);
        }

        /// <summary>
        /// 更新一个系列的数据
        /// </summary>
        public void Update(IList<MELSALIN.Model.SuiteWare> modelList)
        {
            // An empty list does nothing. Otherwise every row of the first element's SuiteID is
            // deleted and each element is inserted with a new ID, so existing row IDs do not
            // survive. Elements carrying a different SuiteID are inserted without their old rows
            // being removed.
            if (modelList.Count > 0)
            {
                dal.Delete(modelList[0].SuiteID);
                foreach (MELSALIN.Model.SuiteWare TmpModel in modelList)
                {
                    TmpModel.ID = GetMaxID();
                    dal.Add(TmpModel);

                }
            }
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string SuiteID)
        {
            // Passes a SuiteID to the same data-layer call that the list Update uses before
            // reinserting a suite.
            dal.Delete(SuiteID);
        }

        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public MELSALIN.Model.SuiteWare GetModel(string ID)
        {
            return dal.GetModel(ID);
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
        /// <returns></returns>
        public DataSet GetAllDataSet()
        {
            return dal.GetDataSet("");
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteWare> GetList(string strWhere)
        {
            return dal.GetList(strWhere);
        }
        /// <summary>
        /// 获得套系的数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteWare> GetSuiteList(string SuiteID)
        {
            // For suite S1 the filter is SuiteID = 'S1'.
            return dal.GetList(String.Format("SuiteID = '{0}'", SqlText.Escape(SuiteID)));
        }

        /// <summary>
        /// 获得套系的数据列表
        /// </summary>
        public IList<MELSALIN.Model.SuiteWare> GetSuiteList(string SuiteID, string SuiteWareClass)
        {
            // Adds the ware class; for example, SuiteID = 'S1' And SuiteWareClass ='C'.
            return dal.GetList(String.Format("SuiteID = '{0}' And SuiteWareClass ='{1}'", SqlText.Escape(SuiteID), SqlText.Escape(SuiteWareClass)));
        }
        /// <summary>
        /// 获得数据列表
        /// </summary>
        /// <returns></returns>
        public IList<MELSALIN.Model.SuiteWare> GetAllList()
        {
            // Calls dal directly with an empty filter, not through GetList.
            return dal.GetList("");
        }





        /// <summary>
        ///     计算商品原价
        ///     用于套系
        /// </summary>
        /// <returns>返回商品原价</returns>
        public decimal CalcSuiteSumPrice(string SuiteID)
        {
            // The result stays 0 for a suite with no rows.
            decimal FinalSumPrice = 0;
            WareAblum BllWareAblum = new WareAblum();
            Ware BllWare = new Ware();
            IList<MELSALIN.Model.SuiteWare> lstSuiteWare = dal.GetList(String.Format("SuiteID = '{0}'", SqlText.Escape(SuiteID)));
            foreach (MELSALIN.Model.SuiteWare tempMdlSuiteWare in lstSuiteWare)
            {
                // Any AblumInf containing "相册" is priced from WareAblum: exactly "相册" uses
                // SellPrice, and any longer text uses AddPageSellPrice. For example, SellPrice 300
                // with amount 2 adds 600, and AddPageSellPrice 20 with amount 5 adds 100.
                if (tempMdlSuiteWare.AblumInf.Contains("相册") == true)
                {
                    MELSALIN.Model.WareAblum tempMdlWareAblum = BllWareAblum.GetModel(tempMdlSuiteWare.WareID);

                    // A ware ID missing from WareAblum adds nothing to the total.
                    if (tempMdlWareAblum != null)
                    {
                        FinalSumPrice +=
                          (tempMdlSuiteWare.AblumInf == "相册" ? tempMdlWareAblum.SellPrice : tempMdlWareAblum.AddPageSellPrice)
                          * tempMdlSuiteWare.WareAmount;
                    }
                }
                else
                {
                    // All other rows use the Ware list price times WareAmount; a missing ware adds
                    // nothing.
                    MELSALIN.Model.Ware tempMdlWare = BllWare.GetModel(tempMdlSuiteWare.WareID);
                    if (tempMdlWare != null)
                    {
                        FinalSumPrice += tempMdlWare.SellPrice * tempMdlSuiteWare.WareAmount;
                    }
                }
            }

            return FinalSumPrice;
        }
        /// <summary>
        ///     计算商品原价
        /// </summary>
        /// <returns>返回商品原价</returns>
        public decimal CalcSuiteSumPrice(List<WareIDAndAblumInf> WareIDAndAblumInfList)
        {
            decimal FinalSumPrice = 0;
            WareAblum BllWareAblum = new WareAblum();
            Ware BllWare = new Ware();
            // A null list returns 0; the lookup objects above are still constructed first.
            if (WareIDAndAblumInfList == null)
            {
                return 0;
            }
            // Applies the same rules as the suite overload, reading from the caller's items
            // instead of stored rows.
            foreach (WareIDAndAblumInf tempMdlSuiteWare in WareIDAndAblumInfList)
            {
                if (tempMdlSuiteWare.AblumInf.Contains("相册") == true)
                {
                    MELSALIN.Model.WareAblum tempMdlWareAblum = BllWareAblum.GetModel(tempMdlSuiteWare.WareID);

                    if (tempMdlWareAblum != null)
                    {
                        FinalSumPrice +=
                          (tempMdlSuiteWare.AblumInf == "相册" ? tempMdlWareAblum.SellPrice : tempMdlWareAblum.AddPageSellPrice)
                          * tempMdlSuiteWare.WareAmount;
                    }
                }
                else
                {
                    MELSALIN.Model.Ware tempMdlWare = BllWare.GetModel(tempMdlSuiteWare.WareID);
                    if (tempMdlWare != null)
                    {
                        FinalSumPrice += tempMdlWare.SellPrice * tempMdlSuiteWare.WareAmount;
                    }
                    else
                    {
                        // Unlike the suite overload, a ware not found in Ware falls back to the
                        // item's own WarePrice: WarePrice 15 with amount 4 adds 60. Album items
                        // have no such fallback.
                        FinalSumPrice += tempMdlSuiteWare.WarePrice * tempMdlSuiteWare.WareAmount;
                    }
                }
            }

            return FinalSumPrice;
        }


        /// <summary>
        ///     计算商品打折金额
        /// </summary>
        /// <param name="strSuiteID">套系编号</param>
        /// <param name="DiffPrice">套系外附加价值，例如年龄段等</param>
        /// <returns>返回商品打折金额</returns>
        public decimal CalcWareMinPrice(string strSuiteID, decimal DiffPrice)
        {
            decimal Result = 0;
            Suite BllSuite = new Suite();
            MELSALIN.Model.Suite MdlSuite = BllSuite.GetModel(strSuiteID);
            if (MdlSuite != null)
            {
                // DiscountType "0" adds DiffPrice to SellPrice, "1" treats DiscountValue as tenths
                // of the full price, and "2" treats DiscountValue as a fixed price; any other type
                // leaves 0. Example for "1": DiscountValue 8, SellPrice 1000 and DiffPrice 200
                // give 8 × 1200 / 10 = 960.
                switch (MdlSuite.DiscountType)
                {
                    case "0":
                        Result = MdlSuite.SellPrice + DiffPrice;
                        break;
                    case "1":
                        // DiffPrice is discounted together with SellPrice here, while in case "2"
                        // it is added after.
                        Result = MdlSuite.DiscountValue * (MdlSuite.SellPrice + DiffPrice) / 10;
                        break;
                    case "2":
                        Result = MdlSuite.DiscountValue + DiffPrice;
                        break;
                }
            }
            else
            {
                // With no suite found, only DiffPrice is returned.
                Result = DiffPrice;
            }
            return Result;
        }
        /// <summary>
        ///     计算商品打折金额
        /// </summary>
        /// <returns>返回商品打折金额</returns>
        public decimal CalcWareMinPrice(List<WareIDAndAblumInf> WareIDAndAblumInfList)
        {
            decimal FinalSumPrice = 0;
            WareAblum BllWareAblum = new WareAblum();
            Ware BllWare = new Ware();
            // A null list returns 0.
            if (WareIDAndAblumInfList == null)
            {
                return 0;
            }
            foreach (WareIDAndAblumInf tempMdlSuiteWare in WareIDAndAblumInfList)
            {
                // Each item contributes its discounted unit price times WareAmount. Nothing is
                // added when the ware is missing or its discount type is not "0", "1" or "2", and
                // WarePrice is never read.
                if (tempMdlSuiteWare.AblumInf.Contains("相册") == true)
                {
                    MELSALIN.Model.WareAblum tempMdlWareAblum = BllWareAblum.GetModel(tempMdlSuiteWare.WareID);

                    if (tempMdlWareAblum != null)
                    {
                        // An exact "相册" uses the album's DiscountType and DiscountValue; other
                        // album text uses the AddPage fields.
                        if (tempMdlSuiteWare.AblumInf == "相册")
                        {
                            switch (tempMdlWareAblum.DiscountType)
                            {
                                case "0"://没折扣
                                    FinalSumPrice +=
                                   tempMdlWareAblum.SellPrice * tempMdlSuiteWare.WareAmount;
                                    break;
                                case "1":
                                    // Decimal arithmetic keeps tenths exact: DiscountValue 9,
                                    // SellPrice 50 and amount 3 give 9 × 50 / 10 × 3 = 135.
                                    FinalSumPrice +=
                                  tempMdlWareAblum.DiscountValue * tempMdlWareAblum.SellPrice / 10 * tempMdlSuiteWare.WareAmount;
                                    break;
                                case "2":
                                    // Type "2" replaces the unit price with DiscountValue; for
                                    // example, 40 with amount 2 adds 80.
                                    FinalSumPrice +=
                                  tempMdlWareAblum.DiscountValue * tempMdlSuiteWare.WareAmount;
                                    break;
                            }
                        }
                        else
                        {
                            switch (tempMdlWareAblum.AddPageDiscountType)
                            {
                                case "0":
                                    FinalSumPrice +=
                                   tempMdlWareAblum.AddPageSellPrice * tempMdlSuiteWare.WareAmount;
                                    break;
                                case "1":
                                    FinalSumPrice +=
                                  tempMdlWareAblum.AddPageDiscountValue * tempMdlWareAblum.AddPageSellPrice / 10 * tempMdlSuiteWare.WareAmount;
                                    break;
                                case "2":
                                    FinalSumPrice +=
                                  tempMdlWareAblum.AddPageDiscountValue * tempMdlSuiteWare.WareAmount;
                                    break;
                            }
                        }
                    }
                }
                else
                {
                    MELSALIN.Model.Ware tempMdlWare = BllWare.GetModel(tempMdlSuiteWare.WareID);
                    if (tempMdlWare != null)
                    {
                        // Plain wares follow the same three discount types, read from the Ware
                        // record.
                        switch (tempMdlWare.DiscountType)
                        {
                            case "0":
                                FinalSumPrice += tempMdlWare.SellPrice * tempMdlSuiteWare.WareAmount;
                                break;
                            case "1":
                                FinalSumPrice += tempMdlWare.DiscountValue * tempMdlWare.SellPrice / 10 * tempMdlSuiteWare.WareAmount;
                                break;
                            case "2":
                                FinalSumPrice += tempMdlWare.DiscountValue * tempMdlSuiteWare.WareAmount;
                                break;
                        }

                    }
                }
            }

            return FinalSumPrice;
        }
        #endregion  BasicMethod
    }
    /// <summary>
    /// Input item for the list overloads of CalcSuiteSumPrice and CalcWareMinPrice; only
    /// CalcSuiteSumPrice reads WarePrice, as the fallback for wares not found in Ware.
    /// </summary>
    public class WareIDAndAblumInf
    {
        public string WareID { get; set; }
        public string AblumInf { get; set; }
        public int WareAmount { get; set; }
        public decimal WarePrice { get; set; }
        /// <summary>
        /// Copies the four values into the properties with no checks; AblumInf must not be null for
        /// the pricing methods, which call Contains on it.
        /// </summary>
        public WareIDAndAblumInf(string wareID, string ablumInf, int wareAmount, decimal warePrice)
        {
            this.WareID = wareID;
            this.AblumInf = ablumInf;
            this.WareAmount = wareAmount;
            this.WarePrice = warePrice;
        }
    }
}
