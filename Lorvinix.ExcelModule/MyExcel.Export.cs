using System;
using System.Data;
using System.Text;
using Lorvinix.ShareModule;
using Excel = Microsoft.Office.Interop.Excel;
using DataTable = System.Data.DataTable;

namespace Lorvinix.ExcelModule
{
    public partial class MyExcel
    {
        /// <summary>
        /// Writes the table to an Excel file at path: the column names in the first row, each data row below as
        /// text. Success carries the path as its value; an empty path or a failed save gives Fail with the reason.
        /// </summary>
        public static FunctionResult<EMHandleResult, int, string> toExcel2(DataTable pTable, string path)
        {
            var vResult = new FunctionResult<EMHandleResult, int, string>();
            if (string.IsNullOrEmpty(path))
            {
                vResult.mResult = EMHandleResult.handleFail;
                vResult.mInfo = "No file path given.";
                return vResult;
            }

            Excel.ApplicationClass vExcel = new Excel.ApplicationClass();
            try
            {
                Excel._Workbook vBook = vExcel.Workbooks.Add(Type.Missing);
                Excel._Worksheet vSheet = (Excel._Worksheet)vBook.Worksheets.Item[1];

                // The end cell's column letters from the column count, e.g. 30 columns end at "AD".
                StringBuilder vEndCell = new StringBuilder();
                int vColumns = Math.Max(pTable.Columns.Count, 1);
                if ((vColumns - 1) / 26 > 0)
                    vEndCell.Append((char)(65 + (vColumns - 1) / 26 - 1));
                vEndCell.Append((char)(65 + (vColumns - 1) % 26));
                vEndCell.Append(pTable.Rows.Count + 1);

                string[,] vData = new string[pTable.Rows.Count + 1, pTable.Columns.Count];
                for (int i = 0; i < pTable.Columns.Count; i++)
                    vData[0, i] = pTable.Columns[i].ColumnName;
                for (int r = 1; r <= pTable.Rows.Count; r++)
                    for (int i = 0; i < pTable.Columns.Count; i++)
                        vData[r, i] = pTable.Rows[r - 1][i].ToString();
                vSheet.Range["A1", vEndCell.ToString()].Value = vData;

                vSheet.SaveAs(path, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                vBook.Close(Type.Missing, Type.Missing, Type.Missing);
                vResult.mResult = EMHandleResult.handleOK;
                vResult.mValue = path;
            }
            catch (Exception ex)
            {
                vResult.mResult = EMHandleResult.handleFail;
                vResult.mInfo = ex.Message;
                vResult.mException = ex;
            }
            finally
            {
                vExcel.Workbooks.Close();
                vExcel.Quit();
                GC.Collect();
                killExcelProcess();
            }
            return vResult;
        }
    }
}
