// Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which can't be had here: the local report
// (definition from a file or an embedded resource, data sources, parameters, rendering to PDF / Excel / PNG
// pages) and the small types the report forms hand to it.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    /// <summary>A named set of rows for the report: DataTable, DataView, BindingSource or any IEnumerable of objects.</summary>
    public class ReportDataSource
    {
        public ReportDataSource() { }

        public ReportDataSource(string name, object value)
        {
            Name = name;
            Value = value;
        }

        /// <summary>The name of the DataSet in the report definition that these rows fill.</summary>
        public string Name { get; set; }

        public object Value { get; set; }
    }

    public sealed class ReportDataSourceCollection : Collection<ReportDataSource>
    {
        public ReportDataSource this[string name]
        {
            get { return this.FirstOrDefault(d => string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase)); }
        }
    }

    public class ReportParameter
    {
        public ReportParameter(string name, string value)
        {
            Name = name;
            Values.Add(value);
        }

        public string Name { get; set; }

        public StringCollection Values { get; } = new StringCollection();
    }

    public sealed class Warning
    {
        internal Warning(string message) { Message = message; }

        public string Message { get; }
    }

    /// <summary>Hands out the stream for one rendered page (format IMAGE) or for the whole file.</summary>
    public delegate Stream CreateStreamCallback(string name, string extension, Encoding encoding, string mimeType, bool willSeek);

    public class LocalReport
    {
        private string _path;
        private string _resource;
        private Assembly _resourceAssembly;
        private string _displayName;
        private ReportDefinition _definition;
        private readonly Dictionary<string, string[]> _parameterValues = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);

        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();

        /// <summary>Path of an .rdlc file; a relative path is taken from the working folder, backslashes allowed.</summary>
        public string ReportPath
        {
            get { return _path; }
            set
            {
                _path = value;
                _resource = null;
                reset();
            }
        }

        /// <summary>Manifest resource name of an .rdlc embedded in the assembly that sets it.</summary>
        public string ReportEmbeddedResource
        {
            get { return _resource; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                _resource = value;
                _resourceAssembly = Assembly.GetCallingAssembly();
                _path = null;
                reset();
            }
        }

        /// <summary>Name of an exported file; without one, the report's own name.</summary>
        public string DisplayName
        {
            get
            {
                if (!string.IsNullOrEmpty(_displayName)) return _displayName;
                string source = _path ?? _resource;
                if (string.IsNullOrEmpty(source)) return "Report";
                source = source.Replace('\\', '/');
                source = source.Substring(source.LastIndexOf('/') + 1);
                if (source.EndsWith(".rdlc", StringComparison.OrdinalIgnoreCase)) source = source.Substring(0, source.Length - 5);
                return _resource != null ? source.Substring(source.LastIndexOf('.') + 1) : source;
            }
            set { _displayName = value; }
        }

        public void SetParameters(ReportParameter parameter)
        {
            SetParameters(new[] { parameter });
        }

        /// <summary>Each parameter must be declared in the report definition.</summary>
        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            ReportDefinition definition = getDefinition();
            foreach (ReportParameter p in parameters)
            {
                if (!definition.Parameters.ContainsKey(p.Name))
                    throw new ArgumentException("An attempt was made to set a report parameter '" + p.Name + "' that is not defined in this report.");
                _parameterValues[p.Name] = p.Values.Cast<string>().ToArray();
            }
        }

        /// <summary>Reads the report definition anew at the next rendering.</summary>
        public void Refresh()
        {
            _definition = null;
        }

        /// <summary>Renders the whole report as PDF or EXCEL (a SpreadsheetML .xls sheet).</summary>
        public byte[] Render(string format, string deviceInfo, out string mimeType, out string encoding,
            out string fileNameExtension, out string[] streams, out Warning[] warnings)
        {
            streams = new string[0];
            // Warnings and stream names always come back empty here, whereas ReportViewer lists
            // what it noticed while processing.
            warnings = new Warning[0];
            encoding = null;
            ReportLayout layout = BuildLayout();
            // Only PDF and EXCEL render to a byte array here; ReportViewer also renders WORD and
            // IMAGE this way, the latter as TIFF unless deviceInfo asks otherwise.
            switch ((format ?? "").ToUpperInvariant())
            {
                case "PDF":
                    mimeType = "application/pdf";
                    fileNameExtension = "pdf";
                    return ReportFileWriter.pdf(layout, pageSetup(deviceInfo));
                case "EXCEL":
                    mimeType = "application/vnd.ms-excel";
                    fileNameExtension = "xls";
                    return ReportFileWriter.excel(layout, DisplayName);
                default:
                    throw new NotSupportedException("The rendering format '" + format + "' is not supported (PDF, EXCEL; IMAGE through a CreateStreamCallback).");
            }
        }

        /// <summary>IMAGE gives one PNG stream a page; PDF and EXCEL one stream with the whole file.</summary>
        public void Render(string format, string deviceInfo, CreateStreamCallback createStream, out Warning[] warnings)
        {
            if (!string.Equals(format, "IMAGE", StringComparison.OrdinalIgnoreCase))
            {
                string mime, enc, ext;
                string[] streams;
                byte[] bytes = Render(format, deviceInfo, out mime, out enc, out ext, out streams, out warnings);
                Stream whole = createStream(DisplayName, ext, null, mime, false);
                whole.Write(bytes, 0, bytes.Length);
                return;
            }
            warnings = new Warning[0];
            ReportLayout layout = BuildLayout();
            int index = 0;
            // IMAGE output here is always one PNG stream per page, whatever the deviceInfo says.
            foreach (byte[] png in ReportFileWriter.pagePngs(layout, pageSetup(deviceInfo)))
            {
                Stream page = createStream(DisplayName + "_" + (++index), "png", null, "image/png", false);
                page.Write(png, 0, png.Length);
            }
        }

        internal ReportLayout BuildLayout()
        {
            ReportDefinition definition = getDefinition();
            var values = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);
            foreach (var p in definition.Parameters)
                values[p.Key] = _parameterValues.TryGetValue(p.Key, out string[] v) ? v : p.Value;
            var data = new ReportData(definition, DataSources, values, DisplayName);
            return new LayoutBuilder(definition.Root, data).build();
        }

        private PageSetup pageSetup(string deviceInfo)
        {
            PageSetup setup = PageSetup.fromDefinition(getDefinition().Root);
            setup.applyDeviceInfo(deviceInfo);
            return setup;
        }

        private void reset()
        {
            _definition = null;
            _parameterValues.Clear();
        }

        private ReportDefinition getDefinition()
        {
            if (_definition != null) return _definition;
            XDocument doc;
            if (!string.IsNullOrEmpty(_path))
            {
                string file = _path;
                if (!File.Exists(file)) file = file.Replace('\\', Path.DirectorySeparatorChar);
                if (!File.Exists(file)) throw new FileNotFoundException("The report definition file '" + _path + "' was not found.", _path);
                doc = XDocument.Load(file);
            }
            else if (!string.IsNullOrEmpty(_resource))
            {
                using (Stream s = openResource())
                    doc = XDocument.Load(s);
            }
            else
            {
                throw new InvalidOperationException("The report definition has not been specified (ReportPath or ReportEmbeddedResource).");
            }
            _definition = new ReportDefinition(doc.Root);
            return _definition;
        }

        private Stream openResource()
        {
            Stream s = _resourceAssembly?.GetManifestResourceStream(_resource);
            if (s != null) return s;
            foreach (Assembly a in AppDomain.CurrentDomain.GetAssemblies())
            {
                if (a.IsDynamic || !a.GetManifestResourceNames().Contains(_resource)) continue;
                return a.GetManifestResourceStream(_resource);
            }
            throw new FileNotFoundException("The report definition '" + _resource + "' is not an embedded resource of the calling assembly.", _resource);
        }
    }

    /// <summary>The parts of an .rdlc that rendering reads up front: its parameters and data sets.</summary>
    internal sealed class ReportDefinition
    {
        public readonly XElement Root;
        /// <summary>Declared parameter names with their default values (or null).</summary>
        public readonly Dictionary<string, string[]> Parameters = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);
        /// <summary>Data set name -> (field name -> data field, the column or property it reads).</summary>
        public readonly Dictionary<string, Dictionary<string, string>> DataSets = new Dictionary<string, Dictionary<string, string>>(StringComparer.OrdinalIgnoreCase);

        public ReportDefinition(XElement root)
        {
            Root = root;
            foreach (XElement p in Rdl.children(Rdl.child(root, "ReportParameters"), "ReportParameter"))
            {
                XElement values = Rdl.child(Rdl.child(p, "DefaultValue"), "Values");
                // Default values are kept as their literal text, so a default written as an
                // expression such as "=Today()" is never evaluated, as ReportViewer would do.
                string[] defaults = values == null ? null : Rdl.children(values, "Value").Select(v => v.Value).ToArray();
                Parameters[(string)p.Attribute("Name")] = defaults;
            }
            foreach (XElement ds in Rdl.children(Rdl.child(root, "DataSets"), "DataSet"))
            {
                var fields = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                foreach (XElement f in Rdl.children(Rdl.child(ds, "Fields"), "Field"))
                    fields[(string)f.Attribute("Name")] = Rdl.text(f, "DataField") ?? (string)f.Attribute("Name");
                DataSets[(string)ds.Attribute("Name")] = fields;
            }
        }
    }
}
