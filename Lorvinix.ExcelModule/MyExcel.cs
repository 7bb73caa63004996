using System.Data;
using Lorvinix.ShareModule;
using System.Diagnostics;
using System.Windows.Forms;
using DataTable = System.Data.DataTable;

namespace Lorvinix.ExcelModule
{
    public partial class MyExcel
    {
        /// <summary>
        /// Returns true only when the export result equals EMHandleResult.handleOK; any other result
        /// gives false, and the window handle is not used.
        /// </summary>
        public static bool ToExcel(DataTable pTable, IWin32Window form, string path)
        {
            FunctionResult<EMHandleResult, int, string> vRes = toExcel2(pTable, path);
            if ((EMHandleResult)(vRes.mResult) == EMHandleResult.handleOK)
            {
                return true;
            }
            return false;
        }

        private static void killExcelProcess()
        {

            Process[] myproc = Process.GetProcessesByName("Excel");
            foreach (Process thisproc in myproc)
            {
                // Processes whose main window does not accept the close request are killed
                // outright, which loses any unsaved workbooks.
                if (!thisproc.CloseMainWindow())
                    thisproc.Kill();
            }
        }
    }
}
