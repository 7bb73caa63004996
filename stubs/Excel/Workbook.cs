// Stand-in for Microsoft.Office.Interop.Excel (Office Excel through COM): a workbook and its sheets, kept in an
// NPOI workbook.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public class _Workbook
    {
        private readonly Workbooks _Owner;
        internal IWorkbook mBook;

        internal _Workbook(Workbooks pOwner, string pFileName)
        {
            _Owner = pOwner;
            if (pFileName == null)
            {
                // A new book holds as many rows as Excel's own grid; an .xls file is made from it on saving.
                mBook = new XSSFWorkbook();
                mBook.CreateSheet("Sheet1");
            }
            else
            {
                using (var vStream = new FileStream(Path.GetFullPath(pFileName), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    mBook = WorkbookFactory.Create(vStream);
            }
        }

        public Sheets Worksheets => new Sheets(this);

        public Sheets Sheets => new Sheets(this);

        /// <summary>Leaves the workbook; it is saved first only when SaveChanges is True and a file name is given.</summary>
        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null)
        {
            if (SaveChanges is bool vSave && vSave && Filename is string vName)
                saveAs(vName);
            _Owner.Remove((Workbook)this);
        }

        /// <summary>
        /// Writes the workbook: an .xlsx or .xlsm name gives an Office Open XML file, any other name the
        /// Excel 97-2003 format. A book kept in the other format is copied over cell by cell first.
        /// </summary>
        internal void saveAs(string pFileName)
        {
            string vExt = Path.GetExtension(pFileName).ToLowerInvariant();
            bool vXml = vExt == ".xlsx" || vExt == ".xlsm";
            if (vXml != (mBook is XSSFWorkbook))
                mBook = copyValues(mBook, vXml ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook());
            using (var vStream = new FileStream(Path.GetFullPath(pFileName), FileMode.Create, FileAccess.Write))
                mBook.Write(vStream, true);
        }

        private static IWorkbook copyValues(IWorkbook pFrom, IWorkbook pTo)
        {
            for (int i = 0; i < pFrom.NumberOfSheets; i++)
            {
                ISheet vFrom = pFrom.GetSheetAt(i);
                ISheet vTo = pTo.CreateSheet(vFrom.SheetName);
                if (pFrom.IsSheetHidden(i)) pTo.SetSheetHidden(i, SheetState.Hidden);
                if (pFrom.IsSheetVeryHidden(i)) pTo.SetSheetHidden(i, SheetState.VeryHidden);
                foreach (IRow vRow in vFrom)
                {
                    IRow vNewRow = vTo.CreateRow(vRow.RowNum);
                    foreach (ICell vCell in vRow)
                    {
                        ICell vNew = vNewRow.CreateCell(vCell.ColumnIndex);
                        CellType vType = vCell.CellType == CellType.Formula ? vCell.CachedFormulaResultType : vCell.CellType;
                        if (vCell.CellType == CellType.Formula) vNew.SetCellFormula(vCell.CellFormula);
                        else if (vType == CellType.String) vNew.SetCellValue(vCell.StringCellValue);
                        else if (vType == CellType.Numeric) vNew.SetCellValue(vCell.NumericCellValue);
                        else if (vType == CellType.Boolean) vNew.SetCellValue(vCell.BooleanCellValue);
                    }
                }
            }
            return pTo;
        }
    }

    public class Workbook : _Workbook
    {
        internal Workbook(Workbooks pOwner, string pFileName) : base(pOwner, pFileName)
        {
        }
    }

    /// <summary>The sheets of a workbook, in their order.</summary>
    public class Sheets : IEnumerable
    {
        private readonly _Workbook _Book;

        internal Sheets(_Workbook pBook)
        {
            _Book = pBook;
        }

        public int Count => _Book.mBook.NumberOfSheets;

        /// <summary>Item[1] is the first sheet; a name is looked up too.</summary>
        public SheetIndexer Item => new SheetIndexer(this);

        internal Worksheet getSheet(object pIndex)
        {
            int vIndex = pIndex is string vName ? _Book.mBook.GetSheetIndex(vName) : Convert.ToInt32(pIndex) - 1;
            if (vIndex < 0 || vIndex >= Count)
                throw new ArgumentOutOfRangeException(nameof(pIndex), pIndex, "No such sheet.");
            return new Worksheet(_Book, vIndex);
        }

        public IEnumerator GetEnumerator()
        {
            var vList = new List<Worksheet>();
            for (int i = 0; i < Count; i++) vList.Add(new Worksheet(_Book, i));
            return vList.GetEnumerator();
        }
    }

    /// <summary>The indexed property Sheets.Item, as C# writes it (sheets.Item[1]).</summary>
    public sealed class SheetIndexer
    {
        private readonly Sheets _Sheets;

        internal SheetIndexer(Sheets pSheets)
        {
            _Sheets = pSheets;
        }

        public object this[object Index] => _Sheets.getSheet(Index);
    }
}
