// Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which can't be had here: the viewer control.
// A tool bar (refresh, print, export to Excel or PDF) over a scrolling area that shows the local report
// as one plain page. The other tool-bar switches the forms set only keep their value.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    /// <summary>
    /// In this stub the export handler gets only DeviceInfo and Cancel. The library's
    /// ReportExportEventArgs also carries the chosen rendering extension.
    /// </summary>
    public class ReportExportEventArgs : CancelEventArgs
    {
        /// <summary>Device info for the rendering, e.g. &lt;DeviceInfo&gt;&lt;MarginTop&gt;0.15in&lt;/MarginTop&gt;...&lt;/DeviceInfo&gt;.</summary>
        public string DeviceInfo { get; set; }
    }

    public delegate void ExportEventHandler(object sender, ReportExportEventArgs e);

    public class ReportViewer : UserControl
    {
        private readonly LocalReport _report = new LocalReport();
        private readonly ToolStrip _bar = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.Top };
        private readonly ToolStripButton _refresh = new ToolStripButton("Refresh");
        private readonly ToolStripButton _print = new ToolStripButton("Print");
        private readonly ToolStripDropDownButton _export = new ToolStripDropDownButton("Export");
        private readonly Panel _area = new Panel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = Color.DarkGray };
        private readonly PageControl _page = new PageControl { Location = new Point(10, 10), Visible = false };
        private bool _showRefresh = true;

        public ReportViewer()
        {
            _refresh.Click += (s, e) => RefreshReport();
            _print.Click += (s, e) => print();
            _export.DropDownItems.Add("Excel", null, (s, e) => export("EXCEL", "Excel (*.xls)|*.xls"));
            _export.DropDownItems.Add("PDF", null, (s, e) => export("PDF", "PDF (*.pdf)|*.pdf"));
            _bar.Items.AddRange(new ToolStripItem[] { _refresh, _print, _export });
            _area.Controls.Add(_page);
            Controls.Add(_area);
            Controls.Add(_bar);
        }

        public LocalReport LocalReport
        {
            get { return _report; }
        }

        /// <summary>Raised before the viewer's own export renders, so the form can set DisplayName and DeviceInfo.</summary>
        public event ExportEventHandler ReportExport;

        public bool ShowRefreshButton
        {
            get { return _showRefresh; }
            set
            {
                _showRefresh = value;
                _refresh.Visible = value;
            }
        }

        public bool ShowBackButton { get; set; } = true;
        public bool ShowDocumentMapButton { get; set; } = true;
        public bool ShowFindControls { get; set; } = true;
        public bool ShowPageNavigationControls { get; set; } = true;
        public bool ShowProgress { get; set; } = true;
        public bool ShowPromptAreaButton { get; set; } = true;
        public bool ShowStopButton { get; set; } = true;

        /// <summary>Processes the report with the current data and parameters and shows it; a failure is shown in its place.</summary>
        public void RefreshReport()
        {
            // Here the report is built and shown at once, on the calling thread. The library's
            // viewer processes the report in the background and returns before it appears.
            ReportLayout layout;
            try
            {
                layout = _report.BuildLayout();
            }
            catch (Exception ex)
            {
                layout = ReportLayout.message(ex.Message);
            }
            _page.Layout = layout;
            _page.Size = new Size((int)Math.Ceiling(layout.Width) + 1, (int)Math.Ceiling(layout.Height) + 1);
            _page.Visible = true;
            _page.Invalidate();
        }

        private void export(string format, string filter)
        {
            var args = new ReportExportEventArgs();
            ReportExport?.Invoke(this, args);
            if (args.Cancel) return;
            try
            {
                byte[] bytes = _report.Render(format, args.DeviceInfo, out string mime, out string encoding, out string extension, out string[] streams, out Warning[] warnings);
                string name = new string(_report.DisplayName.Select(ch => Path.GetInvalidFileNameChars().Contains(ch) ? '_' : ch).ToArray());
                using (var dialog = new SaveFileDialog { Filter = filter, FileName = name + "." + extension })
                {
                    if (dialog.ShowDialog(this) == DialogResult.OK) File.WriteAllBytes(dialog.FileName, bytes);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, _report.DisplayName);
            }
        }

        private void print()
        {
            try
            {
                ReportLayout layout = _report.BuildLayout();
                List<KeyValuePair<float, float>> pages = null;
                int index = 0;
                float scale = 1;
                using (var doc = new PrintDocument { DocumentName = _report.DisplayName })
                using (var dialog = new PrintDialog { Document = doc, UseEXDialog = true })
                {
                    doc.PrintPage += (s, e) =>
                    {
                        // Graphics units here are hundredths of an inch, the layout's are 96ths.
                        RectangleF m = e.MarginBounds;
                        if (pages == null)
                        {
                            scale = Math.Min(1f, m.Width * 0.96f / Math.Max(1f, layout.Width));
                            pages = layout.pages(m.Height * 0.96f / scale);
                        }
                        KeyValuePair<float, float> slice = pages[index++];
                        e.Graphics.SetClip(m);
                        e.Graphics.TranslateTransform(m.Left, m.Top);
                        e.Graphics.ScaleTransform(scale / 0.96f, scale / 0.96f);
                        e.Graphics.TranslateTransform(0, -slice.Key);
                        e.Graphics.IntersectClip(new RectangleF(0, slice.Key, layout.Width + 1, slice.Value - slice.Key));
                        layout.paint(e.Graphics);
                        e.HasMorePages = index < pages.Count;
                    };
                    if (dialog.ShowDialog(this) == DialogResult.OK) doc.Print();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, _report.DisplayName);
            }
        }

        /// <summary>The white page the laid-out report is painted on.</summary>
        private sealed class PageControl : Control
        {
            public ReportLayout Layout;

            public PageControl()
            {
                DoubleBuffered = true;
                BackColor = Color.White;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                Layout?.paint(e.Graphics);
            }
        }
    }
}
