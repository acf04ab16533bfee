/*
 * Keeps one shared proxy for each of the nine remote service areas as static fields, and lets the
 * caller point all of them at a single server base address. Every data access class in this
 * assembly makes its remote calls through these fields. A change of address made here therefore
 * applies to all of them at once.
 */
using System;

namespace MELSALIN.WebServiceDAL
{
    /// <summary>
    /// 配置WebService数据访问接口 
    /// </summary>
    public class ConfigWebService
    {
        /// <summary>
        /// Each proxy is built once by its DataAccess factory when this class is first used, and
        /// every caller shares the same instance, so a Url set on one field is seen everywhere.
        /// </summary>
        public static SystemService.SystemService System_dal = DataAccess.CreateSystemService();
        public static WareService.WareService Ware_dal = DataAccess.CreateWareService();
        public static InsiderService.InsiderService Insider_dal = DataAccess.CreateInsiderService();
        public static EmployeeService.EmployeeService Employee_dal = DataAccess.CreateEmployeeService();
        public static SuiteOrderService.SuiteOrderService SuiteOrder_dal = DataAccess.CreateSuiteOrderService();
        public static SingleOrderService.SingleOrderService SingleOrder_dal = DataAccess.CreateSingleOrderService();
        public static FinanceService.FinanceService Finance_dal = DataAccess.CreateFinanceService();
        public static SurveyService.SurveyService Survey_dal = DataAccess.CreateSurveyService();
        public static StatService.StatService Stat_dal = DataAccess.CreateStatService();

        /// <summary>
        /// 设置WebService服务器地址
        /// </summary>
        public static void SetWebAddress(string WebAddress)
        {
            // An empty string leaves every Url as it was. A null address passes this test and then
            // throws NullReferenceException at the Replace call.
            if (WebAddress != "")
            {
                // Every space is removed, not only those at the ends, and then a slash is appended
                // if the address lacks one. A base ending in "ws" therefore becomes "ws/", and
                // each page name is joined after it, as in "ws/WareService.asmx".
                WebAddress = WebAddress.Replace(" ", "");

                //添加"/"
                WebAddress = WebAddress.EndsWith("/") ? WebAddress : WebAddress + "/";

                //设置每个接口的服务器地址
                System_dal.Url = WebAddress + "SystemService.asmx";
                Ware_dal.Url = WebAddress + "WareService.asmx";
                Insider_dal.Url = WebAddress + "InsiderService.asmx";
                Employee_dal.Url = WebAddress + "EmployeeService.asmx";
                SuiteOrder_dal.Url = WebAddress + "SuiteOrderService.asmx";
                SingleOrder_dal.Url = WebAddress + "SingleOrderService.asmx";
                Finance_dal.Url = WebAddress + "FinanceService.asmx";
                Survey_dal.Url = WebAddress + "SurveyService.asmx";
                Stat_dal.Url = WebAddress + "StatService.asmx";
            }
        } 
    }
}
