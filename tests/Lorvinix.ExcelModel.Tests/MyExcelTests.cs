/*
 * Exports DataTables with MyExcel.ToExcel into files in a temp folder and reads them back with
 * NPOI. The tests check the header row, the cell text and the cases where the export fails. xUnit
 * makes a new instance of the class for each test, so each test gets its own folder, created in
 * the constructor and deleted with its contents in Dispose.
 */
using System;
using System.Data;
using System.IO;
using Lorvinix.ExcelModel;
using NPOI.SS.UserModel;
using Xunit;

namespace Lorvinix.ExcelModel.Tests
{
    /// <summary>Grid export: MyExcel.ToExcel(table, form, path) as DlgDataGridExport calls it, read back from the file.</summary>
    public class MyExcelTests : IDisposable
    {
        private readonly string _Dir = Path.Combine(Path.GetTempPath(), "ExcelModelTests_" + Guid.NewGuid().ToString("N"));

        public MyExcelTests()
        {
            Directory.CreateDirectory(_Dir);
        }

        public void Dispose()
        {
            Directory.Delete(_Dir, true);
        }

        private static ISheet readSheet(string pPath)
        {
            // The workbook is loaded by Create, so the sheet can still be read after the stream
            // has been disposed.
            using (var vStream = File.OpenRead(pPath))
                return WorkbookFactory.Create(vStream).GetSheetAt(0);
        }

        private static string text(ISheet pSheet, int pRow, int pColumn)
        {
            // The null-conditional calls give null for a missing row or cell instead of throwing.
            return pSheet.GetRow(pRow)?.GetCell(pColumn)?.StringCellValue;
        }

        [Fact]
        public void ExportWritesHeaderThenEachRowAsText()
        {
            var vTable = new DataTable();
            vTable.Columns.Add("Tank");
            vTable.Columns.Add("Level", typeof(decimal));
            vTable.Columns.Add("Volume", typeof(int));
            // Every value is written as text: the decimal 1234.5 reads back as the string "1234.5"
            // and the int 800 as "800".
            vTable.Rows.Add("T01", 1234.5m, 800);
            // DBNull becomes a cell holding an empty string, not a missing cell.
            vTable.Rows.Add("T02", 10m, DBNull.Value);
            string vPath = Path.Combine(_Dir, "grid.xls");

            Assert.True(MyExcel.ToExcel(vTable, null, vPath));

            ISheet vSheet = readSheet(vPath);
            Assert.Equal(new[] { "Tank", "Level", "Volume" }, new[] { text(vSheet, 0, 0), text(vSheet, 0, 1), text(vSheet, 0, 2) });
            Assert.Equal(new[] { "T01", "1234.5", "800" }, new[] { text(vSheet, 1, 0), text(vSheet, 1, 1), text(vSheet, 1, 2) });
            Assert.Equal("T02", text(vSheet, 2, 0));
            Assert.Equal("", text(vSheet, 2, 2));
            // LastRowNum counts from zero, so a header plus two rows gives 2.
            Assert.Equal(2, vSheet.LastRowNum);
        }

        [Fact]
        public void ExportOfMoreThan26ColumnsReachesTheLastColumn()
        {
            var vTable = new DataTable();
            // Thirty columns run past the 26th, so the checks look at index 29 for the last header
            // and value, and confirm that nothing is written at index 30.
            for (int i = 1; i <= 30; i++) vTable.Columns.Add("C" + i);
            vTable.Rows.Add(new object[] { "first", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "last" });
            string vPath = Path.Combine(_Dir, "wide.xls");

            Assert.True(MyExcel.ToExcel(vTable, null, vPath));

            ISheet vSheet = readSheet(vPath);
            Assert.Equal("C30", text(vSheet, 0, 29));
            Assert.Equal("last", text(vSheet, 1, 29));
            Assert.Null(vSheet.GetRow(0).GetCell(30));
        }

        [Fact]
        public void ExportFailsForAnEmptyPathOrAFileThatCannotBeWritten()
        {
            var vTable = new DataTable();
            vTable.Columns.Add("Tank");
            vTable.Rows.Add("T01");

            // An empty path and a path into a folder that does not exist both return false rather
            // than throwing, and neither leaves anything in the temp folder.
            Assert.False(MyExcel.ToExcel(vTable, null, ""));
            Assert.False(MyExcel.ToExcel(vTable, null, Path.Combine(_Dir, "missing", "grid.xls")));
            Assert.Empty(Directory.GetFileSystemEntries(_Dir));
        }
    }
}
