/*
 * Export renders a local report into one in-memory stream per page and sets the orientation;
 * printing then decodes the next stream as an image for each sheet. The streams stay in memory
 * until the next Export or Dispose, so Export must come before Print.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using Microsoft.Reporting.WinForms;

namespace Lorvinix.RDLFProxy
{
    /// <summary>
    /// Prints a local report: Export renders its pages (LocalReport.Render "IMAGE" with the device
    /// info; the margins are in the rendered page), Print (PrintDocument) sends each rendered page to a sheet of paper.
    /// </summary>
    public class EMFStreamPrintDocument : PrintDocument
    {
        private readonly List<MemoryStream> _pages = new List<MemoryStream>();
        private int _pageIndex;

        public EMFStreamPrintDocument(LocalReport report, string documentName)
        {
            DocumentName = string.IsNullOrEmpty(documentName) ? report?.DisplayName : documentName;
        }

        /// <summary>The number of pages the last Export rendered.</summary>
        public int PageCount => _pages.Count;

        public void Export(LocalReport report, EMFDeviceInfo deviceInfo)
        {
            // Drops the streams of an earlier Export first, so a second export neither prints old
            // pages nor keeps their memory.
            foreach (var page in _pages) page.Dispose();
            _pages.Clear();
            Warning[] warnings;
            // The renderer calls this callback once per page, so _pages ends up in page order.
            report.Render("IMAGE", deviceInfo?.ToString(), (name, extension, encoding, mimeType, willSeek) =>
            {
                var page = new MemoryStream();
                _pages.Add(page);
                return page;
            }, out warnings);
            DefaultPageSettings.Landscape = deviceInfo != null && deviceInfo.Landscape;
        }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            base.OnBeginPrint(e);
            // Restarts at the first page, so printing the same document again prints all pages.
            _pageIndex = 0;
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            // With nothing exported, one blank sheet is printed and the job ends.
            if (_pageIndex >= _pages.Count) { e.HasMorePages = false; return; }
            // Writing the stream, and any earlier print, leave its position at the end.
            _pages[_pageIndex].Position = 0;
            using (var image = Image.FromStream(_pages[_pageIndex]))
                e.Graphics.DrawImage(image, e.PageBounds);
            _pageIndex++;
            e.HasMorePages = _pageIndex < _pages.Count;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                foreach (var page in _pages) page.Dispose();
                _pages.Clear();
            }
            base.Dispose(disposing);
        }
    }
}
