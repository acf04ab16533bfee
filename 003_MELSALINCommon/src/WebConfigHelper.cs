/*
 * Reads appSettings values from the web application's configuration and rewrites one value
 * directly in the Web.Config file on disk. The typed getters go through GetConfigString and return
 * false or zero when the key is missing or empty, or when its value has a bad format.
 * SetConfigString needs a current HTTP request, because it maps the file path through
 * HttpContext.Current.
 */
using System;
using System.Web;
using System.Xml;
using System.Web.Configuration;

namespace MELSALIN.Common
{
    /// <summary>
    ///  WebConfig文件辅助类
    /// </summary>
    public static class WebConfigHelper
    {

        /// <summary>
        /// 从web.config文件中指定关键字的值  备注：WebConfigurationManager.AppSettins["Key"] 等同此方法
        /// </summary>
        /// <param name="key"></param>
        /// <returns></returns>
        public static string GetConfigString(string key)
        {
            return WebConfigurationManager.AppSettings[key];
        }

        /// <summary>
        /// 将制定关键字变量修改为指定的值
        /// </summary>
        /// <param name="key"></param>
        /// <param name="strvalue"></param>
        public static void SetConfigString(string key, string strvalue)
        {
            // The key replaces the '?' literally. For example, key "Mode" gives
            // /configuration/appSettings/add[@key='Mode'].
            string xmlXpath = "/configuration/appSettings/add[@key='?']";
            //获得XML文件 
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            //获取路径 
            doc.Load(HttpContext.Current.Server.MapPath("~/Web.Config"));

            // Only the first matching add element is changed.
            XmlNode xn = doc.SelectSingleNode(xmlXpath.Replace("?", key));
            if (xn == null)
            {
                throw new ArgumentException("没有找到<add   key=" + key + "   value=.../>的配置节");
            }
            // An add element with no value attribute makes the indexer return null and this line
            // throw.
            xn.Attributes["value"].InnerText = strvalue;
            // The edited document is written back over the same file it was loaded from.
            doc.Save(HttpContext.Current.Server.MapPath("~/Web.Config"));
        }

        /// <summary>
        /// 从web.config文件中根据指定关键字返回值
        /// </summary>
        /// <param name="key"></param>
        public static bool GetConfigBool(string key)
        {
            bool temp = false;
            string configValue = GetConfigString(key);
            if (configValue != null && string.Empty != configValue)
            {
                try
                {
                    // Only FormatException is caught; Boolean.Parse accepts "true" or "false" in
                    // any letter case.
                    temp = Boolean.Parse(configValue);
                }
                catch (FormatException)
                {
                    // ignore format exceptions 
                }
            }
            return temp;
        }
        /// <summary>  
        /// 从web.config文件中根据指定关键字返回值  
        /// </summary>  
        /// <param name="key">关键字</param>  
        public static decimal GetConfigDecimal(string key)
        {
            decimal temp = 0; string configValue = GetConfigString(key);
            if (configValue != null && string.Empty != configValue)
            {
                try
                {
                    // decimal.Parse uses the current culture, and an OverflowException for
                    // out-of-range text is not caught, so it reaches the caller.
                    temp = decimal.Parse(configValue);
                }
                catch (FormatException)
                {
                    // ignore format exceptions   
                }
            }
            return temp;
        }

        /// <summary>  
        /// 从web.config文件中根据指定关键字返回值  
        /// </summary>  
        /// <param name="key">关键字</param>  
        public static int GetConfigInt(string key)
        {
            int temp = 0;
            string configValue = GetConfigString(key);
            if (configValue != null && string.Empty != configValue)
            {
                try
                {
                    // Text such as "3000000000" overflows int and throws OverflowException, which
                    // this catch does not handle.
                    temp = int.Parse(configValue);
                }
                catch (FormatException)
                {
                    // ignore format exceptions
                }
            }
            return temp;
        }
    }
}
