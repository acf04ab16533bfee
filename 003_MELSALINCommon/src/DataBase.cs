/*
 * Copies the first or last N rows of a DataTable or DataView into a new table with the same
 * columns, and can pad it with blank rows up to N. Each copy starts from Clone of the source
 * schema and is filled with ImportRow, so the source is never changed. With padding on and a
 * non-negative N, the result has exactly N rows. The GetBigTopRecords overloads return their input
 * unchanged when it already has more than N rows, and otherwise fall through to GetTopRecords. The
 * DataView overloads walk rows in the view's order and return the DefaultView of the new table.
 */
using System;

using System.Data;
using System.Windows.Forms;

namespace MELSALIN.Common
{
    /// <summary>
    /// 用于数据库操作的静态方法
    /// </summary>
    public static class DataBase
    {
        #region 输入限制行数，输出限制行数的表或视图
        #region 获取限制为 N 行置顶的数据
        /// <summary>
        /// 获取限制为 N 行置顶的数据表
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充</param>
        /// <returns></returns>
        public static DataTable GetTopRecords(DataTable dt, int RowCount, bool FillNullRow)
        {
            // Clone copies only the columns and constraints, not the rows, so the new table starts
            // empty and later edits to it do not touch dt.
            DataTable dt_ = dt.Clone();
            // k is the number of real rows to copy: the smaller of RowCount and the row count. For
            // example, 5 rows and RowCount 8 give k = 5. A negative RowCount leaves k negative, so
            // neither loop runs and an empty table is returned.
            int k = RowCount;
            if (RowCount > dt.Rows.Count)
            {
                k = dt.Rows.Count;
            }
            for (int i = 0; i < k; i++)
            {
                dt_.ImportRow(dt.Rows[i]);
            }
            // Padding adds RowCount - k rows whose columns hold default values. With 5 source rows
            // and RowCount 8 it adds 3, giving exactly 8.
            if (FillNullRow)
            {
                for (int i = k; i < RowCount; i++)
                {
                    dt_.Rows.Add(dt_.NewRow());
                }
            }
            return dt_;
        }


        /// <summary>
        /// 按指定行数读取数据，当数据行数大于指定的行数时，返回原数据表；否则使用GetTopRecords方法读取（可用空行填充至指定行数）。
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充（使用GetTopRecords方法时的参数）</param>
        /// <returns></returns>
        public static DataTable GetBigTopRecords(DataTable dt, int RowCount, bool FillNullRow)
        {
            // When there are strictly more rows than RowCount, the same instance is returned, not
            // a copy. An equal count still goes through GetTopRecords and yields a copy.
            if (dt.Rows.Count > RowCount)
                return dt;
            else
                return GetTopRecords(dt, RowCount, FillNullRow);
        }

        /// <summary>
        /// 获取限制为 N 行置顶的数据视图
        /// </summary>
        /// <param name="dv"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充</param>
        /// <returns></returns>
        public static DataView GetTopRecords(DataView dv, int RowCount, bool FillNullRow)
        {
            // The view's underlying table is used only for its schema. The rows come from the
            // view, so only rows that pass its filter are copied, in its sort order.
            DataTable dt_ = dv.Table.Clone();
            int k = RowCount;
            if (RowCount > dv.Count)
            {
                k = dv.Count;
            }
            for (int i = 0; i < k; i++)
            {
                dt_.ImportRow(dv[i].Row);
            }
            if (FillNullRow)
            {
                for (int i = k; i < RowCount; i++)
                {
                    dt_.Rows.Add(dt_.NewRow());
                }
            }
            // The returned view is over the new table and carries none of the source view's
            // RowFilter or Sort settings.
            return dt_.DefaultView;
        }


        /// <summary>
        /// 按指定行数读取数据，当数据行数大于指定的行数时，返回原数据视图；否则使用GetTopRecords方法读取（可用空行填充至指定行数）。
        /// </summary>
        /// <param name="dv"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充（使用GetTopRecords方法时的参数）</param>
        /// <returns></returns>
        public static DataView GetBigTopRecords(DataView dv, int RowCount, bool FillNullRow)
        {
            if (dv.Count > RowCount)
                return dv;
            else
                return GetTopRecords(dv, RowCount, FillNullRow);
        }

        #endregion

        #region 获取限制为 N 行底部的数据表

        /// <summary>
        /// 获取限制为 N 行底部的数据表
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充</param>
        /// <returns></returns>
        public static DataTable GetLastRecords(DataTable dt, int RowCount, bool FillNullRow)
        {
            DataTable dt_ = dt.Clone();
            int k = RowCount;
            if (RowCount > dt.Rows.Count)
            {
                k = dt.Rows.Count;
            }
            for (int i = 0; i < k; i++)
            {
                // Rows are copied from the end backwards, so the result is reversed: for rows A,
                // B, C, D and RowCount 2 the result is D, C.
                dt_.ImportRow(dt.Rows[dt.Rows.Count - 1 - i]);
            }
            if (FillNullRow)
            {
                for (int i = k; i < RowCount; i++)
                {
                    dt_.Rows.Add(dt_.NewRow());
                }
            }
            return dt_;
        }
        /// <summary>
        /// 获取限制为 N 行底部的数据视图
        /// </summary>
        /// <param name="dv"></param>
        /// <param name="RowCount">行数</param>
        /// <param name="FillNullRow">是否用空行填充</param>
        /// <returns></returns>
        public static DataView GetLastRecords(DataView dv, int RowCount, bool FillNullRow)
        {
            DataTable dt_ = dv.Table.Clone();
            int k = RowCount;
            if (RowCount > dv.Count)
            {
                k = dv.Count;
            }
            for (int i = 0; i < k; i++)
            {
                // This gives the same reversed order as the table overload, but taken from the end
                // of the view's sorted and filtered order.
                dt_.ImportRow(dv[dv.Count - 1 - i].Row);
            }
            if (FillNullRow)
            {
                for (int i = k; i < RowCount; i++)
                {
                    dt_.Rows.Add(dt_.NewRow());
                }
            }
            return dt_.DefaultView;
        }


        #endregion
        #endregion
    }
}
