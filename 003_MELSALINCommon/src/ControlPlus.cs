/*
 * Attaches static event handlers to WinForms controls to filter typed and pasted input, dispose
 * forms when they close, bind ComboBox lists to ADO.NET data, and print a snapshot of a control.
 * The Set* methods only subscribe handlers. The filtering happens later, in the handlers in the
 * events region: KeyPress blocks typed keys, and TextChanged strips characters that arrive by
 * other routes, such as text assigned from code. Printing takes two steps. PrintControll copies
 * the control's pixels into the shared memoryImage field through GDI BitBlt, then
 * PrintDocument.Print raises the PrintPage handler, which draws that bitmap.
 */
using System;

using System.Text;
using System.Windows.Forms;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Runtime.InteropServices;

namespace MELSALIN.Common
{
    /// <summary>
    /// winform 控件操作類
    /// <example>
    ///     <list type="bullet">
    ///     <item>
    ///         <description>控件輸入驗證</description>
    ///     </item>
    ///     <item>
    ///         <description>填充下拉框列表</description>
    ///     </item>
    ///     <item>
    ///         <description>打印控件</description>
    ///     </item>
    /// </list>
    /// </example>
    /// </summary>
    public static class ControlPlus
    {
        /// <summary>
        /// Bitmap passed from PrintControll to printDocument_PrintPage. Each print call replaces
        /// it, and PrintPage is only wired to documents created after it has been filled.
        /// </summary>
        private static Bitmap memoryImage;
        /// <summary>
        /// GDI block transfer used by PrintControll to copy a rectangle of pixels from the
        /// control's device context into the bitmap's device context.
        /// </summary>
        [DllImport("gdi32.dll")]
        private static extern bool BitBlt(IntPtr hdcDest,int nXDest, int nYDest, int nWidth, int nHeight, IntPtr hdcSrc, int nXSrc, int nYSrc, int dwRop);

        #region 控件輸入驗證

        /// <summary>
        /// 接受單行文本輸入內容為整數
        /// <para>非整數的字符均不被接受</para>
        /// </summary>
        /// <param name="ctrl">單行文本框</param>
        public static void SetAcceptIntegerOnly(Control ctrl)
        {
            // A null control is ignored. Each call adds another pair of subscriptions, so calling
            // this twice on one control runs each handler twice.
            if (ctrl != null)
            {
                ctrl.KeyPress += new KeyPressEventHandler(ctrlAcceptIntegerOnly_KeyPress);
                ctrl.TextChanged += new EventHandler(ctrlAcceptIntegerOnly_TextChanged);
            }
        }

        /// <summary>
        /// 接受單行文本輸入內容為小數
        /// <para>
        ///    1.接受單個小數點輸入<br/>
        ///    2.輸入內容中得第一個字符不能爲小數點<br/>
        ///    3.非整數,小數點的字符均不被接受
        /// </para>
        /// </summary>
        /// <param name="ctrl">單行文本框</param>
        public static void SetAcceptDecimalOnly(Control ctrl)
        {
            // Pairs the KeyPress filter, which controls where a single '.' may be typed, with the
            // TextChanged filter, which only strips characters and keeps every '.'.
            if (ctrl != null)
            {
                ctrl.KeyPress += new KeyPressEventHandler(ctrlAcceptDecimalOnly_KeyPress);
                ctrl.TextChanged += new EventHandler(ctrlAcceptDecimalOnly_TextChanged);
            }
        }

        /// <summary>
        /// 單行文本不接受鍵盤輸入的字符
        /// </summary>
        /// <param name="ctrl">單行文本框</param>
        public static void SetAcceptAnyCharNull(Control ctrl)
        {
            if (ctrl != null)
            {
                // Every key press is marked handled, so typing has no effect. No TextChanged
                // filter is attached, so text assigned from code is not affected.
                ctrl.KeyPress += new KeyPressEventHandler(ctrlAcceptAnyCharNull_KeyPress);
            }
        }

        #endregion

        #region 窗體操作

        /// <summary>
        /// 窗體關閉時,釋放窗體所占用的資源
        /// </summary>
        /// <param name="form">窗體對象</param>
        public static void SetFormClosedDispose(Form form)
        {
            if (form != null)
            {
                // After the form closes, the handler calls Dispose on it, so the form must not be
                // shown or read again after this event.
                form.FormClosed += new FormClosedEventHandler(form_FormClosed);
            }
        }

        #endregion

        #region 控件操作

        #region 綁定列表數據

        #region ComboBox

        /// <summary>
        /// 填充下拉框列表
        /// </summary>
        /// <param name="DataComboBox">下拉框</param>
        /// <param name="dataTable">數據源</param>
        /// <param name="DisplayMember">顯示字段</param>
        /// <param name="ValueMember">索引字段</param>
        public static void FillListControl(ref ComboBox DataComboBox, DataTable dataTable, string DisplayMember, string ValueMember)
        {
            DataComboBox.DataSource = dataTable;
            DataComboBox.DisplayMember = DisplayMember;
            DataComboBox.ValueMember = ValueMember;
        }

        /// <summary>
        /// 填充下拉框列表
        /// </summary>
        /// <param name="DataComboBox">下拉框</param>
        /// <param name="dataView">數據源</param>
        /// <param name="DisplayMember">顯示字段</param>
        /// <param name="ValueMember">索引字段</param>
        public static void FillListControl(ref ComboBox DataComboBox, DataView dataView, string DisplayMember, string ValueMember)
        {
            DataComboBox.DataSource = dataView;
            DataComboBox.DisplayMember = DisplayMember;
            DataComboBox.ValueMember = ValueMember;
        }

        /// <summary>
        /// 填充下拉框列表
        /// </summary>
        /// <param name="DataComboBox">下拉框</param>
        /// <param name="dataSet">數據集</param>
        /// <param name="DisplayMember">顯示字段</param>
        /// <param name="ValueMember">索引字段</param>
        public static void FillListControl(ref ComboBox DataComboBox, DataSet dataSet, string DisplayMember, string ValueMember)
        {
            // Binds only the first table of the set, so a set with no tables throws at Tables[0].
            DataComboBox.DataSource = dataSet.Tables[0];
            DataComboBox.DisplayMember = DisplayMember;
            DataComboBox.ValueMember = ValueMember;
        }

        /// <summary>
        /// 填充下拉框列表
        /// </summary>
        /// <param name="DataComboBox">下拉框</param>
        /// <param name="dataSet">數據集(只用於填充非重複的、有效的數據)</param>
        /// <param name="DisplayMember">顯示字段</param>
        public static void FillListControl(ref ComboBox DataComboBox, DataSet dataSet, string DisplayMember)
        {
            // Unlike the bound overloads, this one fills Items directly, so it clears them first.
            // A ComboBox that still has a DataSource set does not allow its Items to be changed.
            DataComboBox.Items.Clear();
            DataTable dataBaseDateTable = dataSet.Tables[0];
            foreach (DataRow dataRow in dataBaseDateTable.Rows)
            {
                // Values are trimmed before the duplicate check, so rows ' A', 'A ' and 'B' give
                // two items, 'A' and 'B'. A DBNull value becomes an empty item. Contains scans the
                // whole list for every row.
                if (!DataComboBox.Items.Contains(dataRow[DisplayMember].ToString().Trim()))
                {
                    DataComboBox.Items.Add(dataRow[DisplayMember].ToString().Trim());
                }
            }
        }

        #endregion

        #endregion

        #region 查找控件

        /// <summary>
        /// 從父控件中查找子控件
        /// </summary>
        /// <example>
        /// 代碼範例
        /// <code>
        ///        Control findedControl=ControlPlus.FindControl(this,"txt_GongHao");
        ///        if(findedControl!=null)
        ///            MessageBox.Show(findedControl.Name);
        /// </code>
        /// </example>
        /// <param name="ParentControl">需要在其中查找子控件的對象</param>
        /// <param name="FindControlName">需要查找的控件名稱</param>
        private static Control FindControl(Control ParentControl, string FindControlName)
        {
            // Depth-first search. Each child is compared by Name, and a child that has its own
            // children is searched before its next sibling. The first match in that order is
            // returned, and null means no match at any depth.
            foreach (Control ctl in ParentControl.Controls)
            {
                if (ctl.Name == FindControlName)
                {
                    return ctl;
                }
                else
                {
                    if (ctl.Controls.Count > 0)
                    {
                        Control findCtl = FindControl(ctl, FindControlName);
                        if (findCtl != null)
                        {
                            return findCtl;
                        }
                    }
                }
            }
            return null;
        }

        #endregion

        #region 打印控件

        /// <summary>
        /// 打印控件
        /// <example>
        /// <code>
        ///    dataGridView1.Columns.RemoveAt(0);(去掉DataGridView控件中的"Row header"列)
        ///    PrintControll(dataGridView1);(打印控件)
        /// </code>
        /// </example>
        /// </summary>
        /// <param name="PrintCtl">需要打印的控件對象</param>
        /// <param name="DocumentName">文件名稱</param>
        public static void PrintControll(Control PrintCtl,string DocumentName)
        {
            //定義打印文檔
            PrintDocument pd=new PrintDocument();
            pd.DocumentName=DocumentName;
            //指定打印事件
            pd.PrintPage+=new PrintPageEventHandler(printDocument_PrintPage);
            //刷新打印控件
            PrintCtl.Refresh();
            //以下代碼，對打印控件進行一次拷貝，使最後打印出來的數據是打印控件顯示的數據
            //創建打印控件(源控件)的畫圖對象
            Graphics PrintCtlGraph = PrintCtl.CreateGraphics();
            //創建圖片和畫圖對象(目標控件)
            Size size = PrintCtl.Size;
            // The bitmap takes the whole control Size, but BitBlt below copies only the client
            // rectangle. For a control with borders, the right and bottom strips of the bitmap are
            // not copied.
            memoryImage=new Bitmap(size.Width,size.Height,PrintCtlGraph);
            //將後面創建的畫圖對象設置為目標控件的畫圖對象
            Graphics memoryGraphics=Graphics.FromImage(memoryImage);
            // Between GetHdc and ReleaseHdc the Graphics objects may not draw, so both handles are
            // released right after the copy.
            IntPtr isourceParam=PrintCtlGraph.GetHdc();
            IntPtr itargetParam=memoryGraphics.GetHdc();
            // Copies the client area from the control's origin to the bitmap's origin. The last
            // argument is the raster-operation code GDI uses to combine source and destination.
            BitBlt(itargetParam,0,0,PrintCtl.ClientRectangle.Width,PrintCtl.ClientRectangle.Height,isourceParam,0,0,0x00CC0020);
            PrintCtlGraph.ReleaseHdc(isourceParam);
            memoryGraphics.ReleaseHdc(itargetParam);
            PrintCtl.Refresh();
            //打印
            pd.Print();
        }
        /// <summary>
        /// 打印控件中保存的圖片
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private static void printDocument_PrintPage(object sender,PrintPageEventArgs e)
        {
            // Draws the snapshot at the top-left of the page at its own size. HasMorePages keeps
            // its default of false, so one page is printed, and any part larger than the page is
            // cut off.
            e.Graphics.DrawImage(memoryImage,0,0);
        }

        #endregion
        #endregion

        #region 事件

        #region 接受單行文本輸入內容為整數

        /// <summary>
        /// 接受單行文本輸入內容為整數
        /// </summary>
        private static void ctrlAcceptIntegerOnly_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Allows '0'-'9', character code 8 (backspace) and '-'. Every other key, including
            // other control keys, is suppressed. '-' is accepted at any position and any number of
            // times.
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || (e.KeyChar == (char)8) || e.KeyChar == '-')
            {
                e.Handled = false;
            }
            else
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// 接受單行文本輸入內容為整數
        /// </summary>
        private static void ctrlAcceptIntegerOnly_TextChanged(object sender, EventArgs e)
        {
            try
            {
                StringBuilder viewSchemeStr = new StringBuilder();
                // Cleans up text that KeyPress never saw, keeping digits and '-' and dropping the
                // rest. Char.IsDigit also passes Unicode decimal digits other than '0'-'9'.
                string ctrlText = ((Control)sender).Text;
                for (int i = 0; i < ctrlText.Length; i++)
                {
                    if (Char.IsDigit(ctrlText[i]) || ctrlText[i] == '-')
                    {
                        viewSchemeStr.Append(ctrlText[i]);
                    }
                }
                // Text is reassigned only when something was removed, which raises TextChanged
                // again. The second pass finds nothing to remove and stops. Example: '12a-3'
                // becomes '12-3' (4 < 5 characters), and the rerun leaves it unchanged.
                if (viewSchemeStr.Length < ctrlText.Length)
                {
                    ((Control)sender).Text = viewSchemeStr.ToString();
                }
            }
            catch
            { /*抓住錯誤不進行任何處理*/ }
        }

        #endregion

        #region 接受單行文本輸入內容為小數

        /// <summary>
        /// 接受單行文本輸入內容為小數
        /// </summary>
        private static void ctrlAcceptDecimalOnly_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Digits, backspace, '.' and '-' pass this test. For any of them other than '.',
            // Handled keeps its default of false and the key is accepted.
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || (e.KeyChar == (char)8) || e.KeyChar == '.' || e.KeyChar == '-')
            {
                string beforeText = ((Control)sender).Text;
                if (e.KeyChar == '.')
                {
                    // The check looks at the whole current text, not the caret position. '.' is
                    // refused when the text already has one or is empty. Example: '' refuses, '3'
                    // accepts and gives '3.', and '3.1' refuses. A text of '-' accepts '.' and
                    // gives '-.'.
                    if (beforeText.Contains("."))
                    {
                        e.Handled = true;
                        return;
                    }
                    else if (beforeText.Length == 0)
                    {
                        e.Handled = true;
                        return;
                    }
                    else
                    {
                        e.Handled = false;
                        return;
                    }
                }
            }
            else
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// 接受單行文本輸入內容為小數
        /// </summary>
        private static void ctrlAcceptDecimalOnly_TextChanged(object sender, EventArgs e)
        {
            try
            {
                StringBuilder viewSchemeStr = new StringBuilder();
                string ctrlText = ((Control)sender).Text;
                for (int i = 0; i < ctrlText.Length; i++)
                {
                    if (Char.IsDigit(ctrlText[i]) || ctrlText[i] == '.' || ctrlText[i] == '-')
                    {
                        viewSchemeStr.Append(ctrlText[i]);
                    }
                }
                // Unlike KeyPress, this pass keeps every '.', so '1.2.3' stays unchanged. Only
                // characters other than digits, '.' and '-' are stripped: for example, '1,5'
                // becomes '15'.
                if (viewSchemeStr.Length < ctrlText.Length)
                {
                    ((Control)sender).Text = viewSchemeStr.ToString();
                }
            }
            catch
            { /*抓住錯誤不進行任何處理*/ }
        }
        #endregion
        #region 單行文本不接受鍵盤輸入的字符

        /// <summary>
        /// 單行文本不接受鍵盤輸入的字符
        /// </summary>
        private static void ctrlAcceptAnyCharNull_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = true;
        }
        #endregion

        #region 窗體關閉時釋放窗體所占用的資源

        /// <summary>
        /// 窗體關閉時釋放窗體所占用的資源
        /// </summary>
        private static void form_FormClosed(object sender, FormClosedEventArgs e)
        {
            // The cast requires the sender to be a Form, which holds when the handler is attached
            // only through SetFormClosedDispose.
            Form form = (Form)sender;
            form.Dispose();
        }
        #endregion
        #endregion
    }
}
