// Stand-in for System.AddIn (not in Mono): one recorded pipeline segment, the store files that hold
// them, and the loading of segment assemblies into the host's AppDomain.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace System.AddIn.Hosting
{
    /// <summary>
    /// A type found in a segment folder. Provides: the keys of the types it is or implements;
    /// Takes: the keys of the argument types of its one-argument constructors (adapters only).
    /// </summary>
    internal sealed class Segment
    {
        public AddInSegmentType Kind;
        public string File;
        public string TypeName;
        public string AssemblyFullName;
        public string[] Provides;
        public string[] Takes;
        public string Name, Version, Publisher, Description;

        public string Key => TypeName + ", " + new AssemblyName(AssemblyFullName).Name;

        public static string KeyOf(Type type) => type.FullName + ", " + type.Assembly.GetName().Name;

        public static Segment FromType(AddInSegmentType kind, string file, Type type)
        {
            var provides = new List<string> { KeyOf(type) };
            for (Type b = type.BaseType; b != null && b != typeof(object); b = b.BaseType) provides.Add(KeyOf(b));
            provides.AddRange(type.GetInterfaces().Select(KeyOf));
            var segment = new Segment
            {
                Kind = kind,
                File = file,
                TypeName = type.FullName,
                AssemblyFullName = type.Assembly.FullName,
                Provides = provides.Distinct().ToArray(),
                Takes = new string[0],
            };
            if (kind == AddInSegmentType.AddInSideAdapter || kind == AddInSegmentType.HostSideAdapter)
                segment.Takes = type.GetConstructors().Select(c => c.GetParameters())
                                    .Where(p => p.Length == 1).Select(p => KeyOf(p[0].ParameterType)).Distinct().ToArray();
            if (kind == AddInSegmentType.AddIn)
            {
                var attribute = (AddInAttribute)type.GetCustomAttributes(typeof(AddInAttribute), false)[0];
                segment.Name = attribute.Name;
                segment.Version = attribute.Version;
                segment.Publisher = attribute.Publisher;
                segment.Description = attribute.Description;
            }
            return segment;
        }

        // One line a segment, tab-separated; files are kept relative to the folder of the store.
        public static void WriteStore(string storeFile, string folder, IEnumerable<Segment> segments)
        {
            var lines = segments.Select(s => string.Join("\t", new[]
            {
                s.Kind.ToString(), Relative(folder, s.File), s.TypeName, s.AssemblyFullName,
                string.Join("|", s.Provides), string.Join("|", s.Takes),
                Clean(s.Name), Clean(s.Version), Clean(s.Publisher), Clean(s.Description),
            }));
            System.IO.File.WriteAllLines(storeFile, lines, Encoding.UTF8);
        }

        public static List<Segment> ReadStore(string storeFile, string folder)
        {
            var segments = new List<Segment>();
            if (!System.IO.File.Exists(storeFile)) return segments;
            foreach (string line in System.IO.File.ReadAllLines(storeFile, Encoding.UTF8))
            {
                if (line.Length == 0) continue;
                string[] f = line.Split('\t');
                if (f.Length != 10)
                    throw new InvalidDataException("The add-in store " + storeFile + " is damaged; rebuild it.");
                segments.Add(new Segment
                {
                    Kind = (AddInSegmentType)Enum.Parse(typeof(AddInSegmentType), f[0]),
                    File = Path.Combine(folder, f[1]),
                    TypeName = f[2],
                    AssemblyFullName = f[3],
                    Provides = f[4].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries),
                    Takes = f[5].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries),
                    Name = f[6], Version = f[7], Publisher = f[8], Description = f[9],
                });
            }
            return segments;
        }

        private static string Relative(string folder, string file) =>
            file.StartsWith(folder + Path.DirectorySeparatorChar, StringComparison.Ordinal) ? file.Substring(folder.Length + 1) : file;

        private static string Clean(string text) =>
            text == null ? "" : text.Replace('\t', ' ').Replace('\r', ' ').Replace('\n', ' ');
    }

    /// <summary>
    /// Loads segment assemblies into the host's AppDomain. An assembly the domain holds already, or that
    /// lies in the application folder, is taken from there, so a copy in a segment folder does not load
    /// a second time; references between the folders are found through AssemblyResolve.
    /// </summary>
    internal static class SegmentLoader
    {
        private static readonly List<string> ProbeFolders = new List<string>();

        static SegmentLoader()
        {
            AppDomain.CurrentDomain.AssemblyResolve += (sender, e) => Resolve(new AssemblyName(e.Name).Name);
        }

        /// <summary>Full path without a trailing separator; the host's backslashes become slashes on Unix.</summary>
        public static string NormalizeFolder(string path)
        {
            if (path == null) throw new ArgumentNullException(nameof(path));
            if (Path.DirectorySeparatorChar == '/') path = path.Replace('\\', '/');
            return Path.GetFullPath(path).TrimEnd(Path.DirectorySeparatorChar);
        }

        public static void AddProbeFolder(string folder)
        {
            lock (ProbeFolders)
                if (!ProbeFolders.Contains(folder)) ProbeFolders.Add(folder);
        }

        public static Assembly Load(string file)
        {
            string name = AssemblyName.GetAssemblyName(file).Name;
            Assembly loaded = FindLoaded(name);
            if (loaded != null) return loaded;
            string inAppFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(file));
            return Assembly.LoadFrom(System.IO.File.Exists(inAppFolder) ? inAppFolder : file);
        }

        private static Assembly FindLoaded(string name) =>
            AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(a => string.Equals(a.GetName().Name, name, StringComparison.OrdinalIgnoreCase));

        private static Assembly Resolve(string name)
        {
            Assembly loaded = FindLoaded(name);
            if (loaded != null) return loaded;
            string[] folders;
            lock (ProbeFolders) folders = ProbeFolders.ToArray();
            foreach (string folder in folders)
                foreach (string extension in new[] { ".dll", ".exe" })
                {
                    string file = Path.Combine(folder, name + extension);
                    if (System.IO.File.Exists(file)) return Assembly.LoadFrom(file);
                }
            return null;
        }
    }
}
