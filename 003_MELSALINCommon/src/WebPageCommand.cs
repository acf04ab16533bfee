/*
 * Builds client-side script and markup as strings and registers each as a startup script on an
 * ASP.NET Page, so it runs in the browser when the response loads. The methods are independent.
 * One writes empty page-setup header and footer values to the user's registry through a
 * WScript.Shell ActiveX object. The others embed a zero-size object element and call its ExecWB
 * method, and FullScreenOpen also opens a URL in a new window stretched over the screen. The
 * scripts rely on ActiveX support and the document.all collection in the browser.
 */
using System.Web;
using System.Web.UI;
using System.Text;

namespace MELSALIN.Common
{
    /// <summary>
    /// Web頁面操作類
    /// </summary>        
    public static class WebPageCommand
    {
        /// <summary>
        /// 禁止打印browser控件生成頁眉頁腳(IE版本為6.0以上時有效)
        /// </summary>
        /// <param name="page"></param>
        public static void SetPrintNoPageHeaderAndFooter(Page page)
        {
            StringBuilder sb = new StringBuilder();
            sb.Append("<script language='javascript' defer>");
            sb.Append("var HKEY_Root,HKEY_Path,HKEY_Key;");
            sb.Append("HKEY_Root='HKEY_CURRENT_USER'; ");
            // C# turns each '\\\\' into '\\' in the script, and the JavaScript literal turns that
            // into one backslash. The values written are therefore
            // HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup\header, then the
            // same path ending in footer.
            sb.Append("HKEY_Path='\\\\Software\\\\Microsoft\\\\Internet Explorer\\\\PageSetup\\\\'; ");
            // Any failure, such as the browser refusing to create the ActiveX object, is swallowed
            // by the empty catch, so the page still loads without the change.
            sb.Append("try{");
            sb.Append("    var Wsh = new ActiveXObject('WScript.Shell');");
            sb.Append("    HKEY_Key = 'header';");
            sb.Append("    Wsh.RegWrite(HKEY_Root + HKEY_Path + HKEY_Key, '');");
            sb.Append("    HKEY_Key = 'footer';");
            sb.Append("    Wsh.RegWrite(HKEY_Root + HKEY_Path + HKEY_Key, '');");
            sb.Append("}");
            sb.Append("catch(e) {;}");
            sb.Append("</script>");
            // RegisterStartupScript ignores a second script with the same type and key on one
            // page, so calling this twice in one request emits the script once.
            page.ClientScript.RegisterStartupScript(page.GetType(), "noPageHeaderAndFooter", sb.ToString());
        }

        /// <summary>
        /// 打印頁面
        /// </summary>
        /// <param name="page"></param>
        public static void PrintPurview(Page page)
        {
            StringBuilder sb = new StringBuilder();
            // The zero-size object is found by its id 'WebBrowser'. The script then calls execwb
            // with (8,1) and then with (7,1), in that order.
            sb.Append("<object id='WebBrowser' classid='CLSID:8856F961-340A-11D0-A96B-00C04FD705A2' height='0' width='0'></object>");
            sb.Append("<script language='javascript' defer>");
            sb.Append("    WebBrowser.execwb(8,1);");
            sb.Append("    WebBrowser.execwb(7,1);");
            sb.Append("</script>");
            page.ClientScript.RegisterStartupScript(page.GetType(), "printPurview", sb.ToString());
        }

        /// <summary>
        /// 關閉窗口
        /// </summary>
        /// <param name="page"></param>
        public static void CloseWindow(Page page)
        {
            StringBuilder sb = new StringBuilder();
            sb.Append("<object id='WebBrowser' classid='CLSID:8856F961-340A-11D0-A96B-00C04FD705A2' height='0' width='0'></object>");
            sb.Append("<script language='javascript' defer>");
            sb.Append("    document.all.WebBrowser.ExecWB(45,1)");
            sb.Append("</script>");
            // CloseWindow and FullScreenOpen share the type and key "message", so only the first
            // of those two registered on a page is emitted per request.
            page.ClientScript.RegisterStartupScript(page.GetType(), "message", sb.ToString());
        }

        /// <summary>
        /// 窗口最大化
        /// </summary>
        /// <param name="page"></param>
        /// <param name="URL"></param>
        public static void FullScreenOpen(Page page, string URL)
        {
            StringBuilder sb = new StringBuilder();
            sb.Append("<object id='WebBrowser' classid='CLSID:8856F961-340A-11D0-A96B-00C04FD705A2' height='0' width='0'></object>");
            sb.Append("<script language='javascript' defer>");
            // JavaScriptStringEncode escapes quotes and backslashes in URL so the value stays
            // inside the single-quoted literal. The window name 'newwin' makes a repeated call
            // reuse that window.
            sb.AppendFormat("  var tmp= window.open('{0}','newwin','location=no,menubar=no,resizable=yes,scrollbars=yes,status=yes,toolbar=no');", HttpUtility.JavaScriptStringEncode(URL));
            // These offsets push the window edges just past the screen. On a 1920x1080 screen, the
            // window sits at (-4,-4) with size 1928x1058.
            sb.Append("    tmp.moveTo(-4,-4);");
            sb.Append("    tmp.resizeTo(window.screen.width + 8,window.screen.height-22);");
            sb.Append("    tmp.focus();");
            // After the new window opens, this page's hidden object runs the same ExecWB(45,1)
            // call that CloseWindow uses.
            sb.Append("    document.all.WebBrowser.ExecWB(45,1)");
            sb.Append("</script>");
            page.ClientScript.RegisterStartupScript(page.GetType(), "message", sb.ToString());
        }
    }
}
