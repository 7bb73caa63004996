// Stand-in for Microsoft.Office.Interop.Excel (Office Excel through COM): the application, its workbook
// collection and the sheet visibility enum, as the project's files call them. NPOI reads and writes the files.
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>One Excel instance. CreateObject("Excel.Application") finds it by its ProgId.</summary>
    [ProgId("Excel.Application")]
    [ComVisible(true)]
    public class Application
    {
        public Application()
        {
            Workbooks = new Workbooks();
        }

        public Workbooks Workbooks { get; }

        /// <summary>Ends the instance: its open workbooks are dropped unsaved.</summary>
        public void Quit()
        {
            Workbooks.Close();
        }
    }

    /// <summary>The class behind Application, as C# callers create it.</summary>
    public class ApplicationClass : Application
    {
    }

    /// <summary>The open workbooks of one Application.</summary>
    public class Workbooks
    {
        private readonly List<Workbook> _Books = new List<Workbook>();

        internal Workbooks()
        {
        }

        /// <summary>A new workbook with one empty sheet; the file format is chosen when it is saved.</summary>
        public Workbook Add(object Template = null)
        {
            var vBook = new Workbook(this, null);
            _Books.Add(vBook);
            return vBook;
        }

        /// <summary>Reads an .xls or .xlsx file. Only the file name is used; the other arguments are Excel's options.</summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null, object Format = null,
            object Password = null, object WriteResPassword = null, object IgnoreReadOnlyRecommended = null,
            object Origin = null, object Delimiter = null, object Editable = null, object Notify = null,
            object Converter = null, object AddToMru = null, object Local = null, object CorruptLoad = null)
        {
            var vBook = new Workbook(this, Filename);
            _Books.Add(vBook);
            return vBook;
        }

        /// <summary>Closes every open workbook without saving.</summary>
        public void Close()
        {
            foreach (var vBook in _Books.ToArray())
                vBook.Close(false);
        }

        internal void Remove(Workbook pBook)
        {
            _Books.Remove(pBook);
        }
    }

    public enum XlSheetVisibility
    {
        xlSheetHidden = 0,
        xlSheetVeryHidden = 2,
        xlSheetVisible = -1
    }
}
