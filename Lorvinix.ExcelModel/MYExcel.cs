/*
 * Exports a DataTable to an .xls file through Excel automation. A new Excel instance is started
 * and one workbook is added. Column names and every row's values are copied as strings into a 2D
 * array, which is written to one range on the first sheet in a single assignment. The sheet is
 * then saved and Excel is shut down. The first overload asks for the path with a save dialog and
 * stops at 26 columns, while the second takes the path directly and builds two-letter column
 * names. Both end with killExcelProcess, which acts on every process named Excel, not only the one
 * started here.
 */
using System;
using System.Data;
using System.Text;
using System.Windows.Forms;
using Microsoft.Office.Interop.Excel;
using System.Diagnostics;
using Excel = Microsoft.Office.Interop.Excel;

namespace Lorvinix.ExcelModel
{
    public class MyExcel
    {

        /// <summary>
        /// Returns false when the dialog is cancelled, when the table has more than 26 columns, or
        /// when saving throws, and returns true after a successful save.
        /// </summary>
        public static bool ToExcel(System.Data.DataTable dt, IWin32Window form)
        {
            SaveFileDialog saveDlg = new SaveFileDialog();

            saveDlg.Filter = "Excel Files(*.xls)|*.xls";
            saveDlg.CreatePrompt = true;
            saveDlg.OverwritePrompt = true;
            saveDlg.Title = "导出为Excel文件";
            string fileName = "";

            // Cancelling returns before Excel is started, so there is nothing to clean up on this
            // path.
            if (saveDlg.ShowDialog(form) != DialogResult.OK)
                return false;
            fileName = saveDlg.FileName;

            //实例化一个excel
            ApplicationClass excel = new Microsoft.Office.Interop.Excel.ApplicationClass();
            Microsoft.Office.Interop.Excel.Workbooks workBooks= excel.Workbooks;
            Microsoft.Office.Interop.Excel._Workbook workbook = workBooks.Add(Type.Missing);
            Microsoft.Office.Interop.Excel.Sheets sheets = workbook.Worksheets;

            //得到当前的工作表
            Microsoft.Office.Interop.Excel._Worksheet worksheet = (Microsoft.Office.Interop.Excel._Worksheet)sheets.Item[1];
            //取得总记录行数
            int rowsint = dt.Rows.Count;
            //取得列数
            int columnsint = dt.Columns.Count;
            // 65 is 'A' and 90 is 'Z', so the single-letter end column only reaches Z. For
            // example, 27 columns gives 91, and the new workbook is closed unsaved and Excel is
            // shut down before returning false.
            if (65 + dt.Columns.Count - 1 > 90)
            {
                workbook.Close(false, Type.Missing, Type.Missing);
                excel.Workbooks.Close();
                excel.Quit();
                System.GC.Collect();
                killExcelProcess();
                return false;
            }
            // With 3 columns, 65 + 2 = 67 gives 'C'. With 10 data rows the range is A1:C11,
            // because row 1 holds the headers.
            int c = 65 + dt.Columns.Count - 1;
            string endCell = ((char)c).ToString(); ;
            string rst = (dt.Rows.Count + 1).ToString();
            //写入字段

            Microsoft.Office.Interop.Excel.Range range = worksheet.Range["A1", endCell + (dt.Rows.Count + 1).ToString()];
            //创建缓存数据
            string[,] datas = new string[dt.Rows.Count + 2, dt.Columns.Count];
            // Array row 0 holds the column names, and rows 1 to n hold data row r - 1.
            for (int i = 0; i <= dt.Columns.Count - 1; i++) datas[0, i] = dt.Columns[i].ColumnName;

            //写入数值
            for (int r = 1; r <= dt.Rows.Count; r++)
            {
                for (int i = 0; i < dt.Columns.Count; i++)
                {
                    // Every value is written as its ToString text, so Excel receives strings
                    // rather than typed numbers or dates.
                    datas[r, i] = dt.Rows[r - 1][i].ToString();
                }
            }
            // A single Value assignment fills the whole block in one call instead of one cell at a
            // time.
            range.Value = datas;
            try
            {
                worksheet.SaveAs(fileName, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);

                workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                excel.Workbooks.Close();
                excel.Quit();
                //强行杀死进程

                System.GC.Collect();
                killExcelProcess();
                return true;
            }
            catch
            {
                // When saving fails, the workbook is never closed, so killing the process is the
                // only cleanup done here.
                killExcelProcess();
                return false;
            }
        }


        /// <summary>
        /// An empty path returns false before Excel is started.
        /// </summary>
        public static bool ToExcel(System.Data.DataTable dt, IWin32Window form, string path)
        {
            if (path == "")
                return false;


            //实例化一个excel
            ApplicationClass excel = new Microsoft.Office.Interop.Excel.ApplicationClass();
            Microsoft.Office.Interop.Excel.Workbooks workBooks = excel.Workbooks;
            Microsoft.Office.Interop.Excel._Workbook workbook = workBooks.Add(Type.Missing);
            Microsoft.Office.Interop.Excel.Sheets sheets = workbook.Worksheets;

            //得到当前的工作表

            Microsoft.Office.Interop.Excel._Worksheet worksheet = (Microsoft.Office.Interop.Excel._Worksheet)sheets.Item[1];
            //取得列数
            int columnsint = dt.Columns.Count;

            #region 计算Excel的行和列
            // Column letters are built from the column count. With 30 columns, (29) / 26 = 1 gives
            // the first letter 'A', and 29 % 26 = 3 gives 'D', so the end column is AD. With 5
            // rows the end cell is AD6.
            int cols_int = (dt.Columns.Count - 1) / 26;
            StringBuilder endCell = new StringBuilder();
            // No leading letter is added for 26 columns or fewer, so 26 columns gives just 'Z'.
            if (cols_int > 0)
                endCell.Append((char)(65 + cols_int - 1));
            int cols_num = (dt.Columns.Count - 1) % 26;
            endCell.Append((char)(65 + cols_num));
            endCell.Append(dt.Rows.Count + 1);
            #endregion

            Microsoft.Office.Interop.Excel.Range range = worksheet.Range["A1", endCell.ToString()];
            //创建缓存数据
            string[,] datas = new string[dt.Rows.Count + 2, dt.Columns.Count];
            for (int i = 0; i <= dt.Columns.Count - 1; i++)
                datas[0, i] = dt.Columns[i].ColumnName;

            //写入数值
            for (int r = 1; r <= dt.Rows.Count; r++)
            {
                for (int i = 0; i < dt.Columns.Count; i++)
                {
                    datas[r, i] = dt.Rows[r - 1][i].ToString();
                }
            }

            #region//设置样式

            int RGB = 65280;

            System.Drawing.Color color = System.Drawing.ColorTranslator.FromOle(RGB);

            #endregion
            range.Value = datas;
            try
            {
                // Save, close, quit, collect and kill follow the same order as in the first
                // overload.
                worksheet.SaveAs(path, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                excel.Workbooks.Close();
                excel.Quit();
                //强行杀死进程

                System.GC.Collect();
                killExcelProcess();
                return true;
            }
            catch
            {
                killExcelProcess();
                return false;
            }
        }

        /// <summary>
        /// 杀死Excel进程
        /// </summary>
        private static void killExcelProcess()
        {

            // This matches every local process with that name, so Excel windows the user opened
            // separately get the same treatment.
            Process[] processes = Process.GetProcessesByName("Excel");

            foreach (Process p in processes)
                if (!p.CloseMainWindow())   //CloseMainWindow()方法是以非强制的方式先关闭Excel Application实例。这时如果Excel弹出一个对话框

                    p.Kill();   //若CloseMainWindow()方法不能终止该进程，则强制杀死该进程。它们之间是优雅的关闭和直接杀死进程
        }


    }
}
