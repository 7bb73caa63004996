// Stand-in for System.AddIn.Hosting.AddInStore (not in Mono). Rebuild scans the pipeline root's segment
// folders (Contracts, AddInViews, AddInSideAdapters, HostSideAdapters) for types carrying the segment
// attributes and writes what it found to PipelineSegments.store; RebuildAddIns does the same for the
// [AddIn] classes under an add-in folder (AddIns.store). FindAddIns joins the stored segments into
// pipelines: add-in -> add-in view -> add-in-side adapter -> contract -> host-side adapter -> host view.
using System;
using System.AddIn.Contract;
using System.AddIn.Pipeline;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Reflection;

namespace System.AddIn.Hosting
{
    public static class AddInStore
    {
        internal const string PipelineStoreFile = "PipelineSegments.store";
        internal const string AddInStoreFile = "AddIns.store";

        private static readonly KeyValuePair<AddInSegmentType, string>[] PipelineFolders =
        {
            new KeyValuePair<AddInSegmentType, string>(AddInSegmentType.Contract, "Contracts"),
            new KeyValuePair<AddInSegmentType, string>(AddInSegmentType.AddInView, "AddInViews"),
            new KeyValuePair<AddInSegmentType, string>(AddInSegmentType.AddInSideAdapter, "AddInSideAdapters"),
            new KeyValuePair<AddInSegmentType, string>(AddInSegmentType.HostSideAdapter, "HostSideAdapters"),
        };

        /// <summary>Scans the pipeline segment folders (and the root's AddIns folder) anew; returns the warnings.</summary>
        public static string[] Rebuild(string pipelineRootFolderPath)
        {
            string root = SegmentLoader.NormalizeFolder(pipelineRootFolderPath);
            RegisterPipelineFolders(root);
            var warnings = new List<string>();
            var segments = new List<Segment>();
            foreach (var folder in PipelineFolders)
            {
                string dir = Path.Combine(root, folder.Value);
                if (!Directory.Exists(dir))
                {
                    warnings.Add("The pipeline segment folder " + dir + " does not exist.");
                    continue;
                }
                foreach (string file in Directory.GetFiles(dir, "*.dll"))
                    segments.AddRange(Scan(file, folder.Key, warnings));
            }
            Segment.WriteStore(Path.Combine(root, PipelineStoreFile), root, segments);

            string addInsDir = Path.Combine(root, "AddIns");
            if (Directory.Exists(addInsDir)) warnings.AddRange(RebuildAddIns(addInsDir));
            return warnings.ToArray();
        }

        /// <summary>Rebuilds only when the store is missing or a segment file is newer than it.</summary>
        public static string[] Update(string pipelineRootFolderPath)
        {
            string root = SegmentLoader.NormalizeFolder(pipelineRootFolderPath);
            RegisterPipelineFolders(root);
            var files = PipelineFolders.Select(f => Path.Combine(root, f.Value)).Where(Directory.Exists)
                                       .SelectMany(d => Directory.GetFiles(d, "*.dll"));
            if (!IsCurrent(Path.Combine(root, PipelineStoreFile), files)) return Rebuild(root);

            string addInsDir = Path.Combine(root, "AddIns");
            return Directory.Exists(addInsDir) ? UpdateAddIns(addInsDir) : new string[0];
        }

        /// <summary>Scans every assembly under the add-in folder (one sub-folder an add-in) for [AddIn] classes.</summary>
        public static string[] RebuildAddIns(string addInsFolderPath)
        {
            string dir = SegmentLoader.NormalizeFolder(addInsFolderPath);
            var warnings = new List<string>();
            var segments = new List<Segment>();
            foreach (string file in Directory.GetFiles(dir, "*.dll", SearchOption.AllDirectories))
            {
                SegmentLoader.AddProbeFolder(Path.GetDirectoryName(file));
                segments.AddRange(Scan(file, AddInSegmentType.AddIn, warnings));
            }
            Segment.WriteStore(Path.Combine(dir, AddInStoreFile), dir, segments);
            return warnings.ToArray();
        }

        public static string[] UpdateAddIns(string addInsFolderPath)
        {
            string dir = SegmentLoader.NormalizeFolder(addInsFolderPath);
            if (IsCurrent(Path.Combine(dir, AddInStoreFile), Directory.GetFiles(dir, "*.dll", SearchOption.AllDirectories)))
                return new string[0];
            return RebuildAddIns(dir);
        }

        /// <summary>
        /// Tokens for the add-ins (in the root's AddIns folder and in each of addInPaths) whose pipeline
        /// ends in a host-side adapter that is, or derives from, hostViewOfAddIn. Folders not built yet
        /// give no tokens.
        /// </summary>
        public static Collection<AddInToken> FindAddIns(Type hostViewOfAddIn, string pipelineRootFolderPath, params string[] addInPaths)
        {
            if (hostViewOfAddIn == null) throw new ArgumentNullException(nameof(hostViewOfAddIn));
            string root = SegmentLoader.NormalizeFolder(pipelineRootFolderPath);
            RegisterPipelineFolders(root);

            var pipeline = Segment.ReadStore(Path.Combine(root, PipelineStoreFile), root);
            var addIns = new List<Segment>();
            var addInFolders = new List<string> { Path.Combine(root, "AddIns") };
            if (addInPaths != null) addInFolders.AddRange(addInPaths.Where(p => !string.IsNullOrEmpty(p)).Select(SegmentLoader.NormalizeFolder));
            foreach (string dir in addInFolders.Distinct(StringComparer.Ordinal))
                addIns.AddRange(Segment.ReadStore(Path.Combine(dir, AddInStoreFile), dir));

            string hostViewKey = Segment.KeyOf(hostViewOfAddIn);
            var tokens = new Collection<AddInToken>();
            var seen = new HashSet<string>();
            foreach (var hostAdapter in pipeline.Where(s => s.Kind == AddInSegmentType.HostSideAdapter && s.Provides.Contains(hostViewKey)))
                foreach (var contract in pipeline.Where(s => s.Kind == AddInSegmentType.Contract && hostAdapter.Takes.Contains(s.Key)))
                    foreach (var addInAdapter in pipeline.Where(s => s.Kind == AddInSegmentType.AddInSideAdapter && s.Provides.Contains(contract.Key)))
                        foreach (var addInView in pipeline.Where(s => s.Kind == AddInSegmentType.AddInView && addInAdapter.Takes.Contains(s.Key)))
                            foreach (var addIn in addIns.Where(s => s.Provides.Contains(addInView.Key)))
                            {
                                var token = new AddInToken(addIn, addInView, addInAdapter, contract, hostAdapter);
                                if (seen.Add(token.ChainKey)) tokens.Add(token);
                            }
            return tokens;
        }

        private static void RegisterPipelineFolders(string root)
        {
            foreach (var folder in PipelineFolders) SegmentLoader.AddProbeFolder(Path.Combine(root, folder.Value));
        }

        private static bool IsCurrent(string storeFile, IEnumerable<string> files)
        {
            if (!File.Exists(storeFile)) return false;
            DateTime built = File.GetLastWriteTimeUtc(storeFile);
            return files.All(f => File.GetLastWriteTimeUtc(f) <= built);
        }

        /// <summary>The segments of one kind that one assembly holds.</summary>
        private static IEnumerable<Segment> Scan(string file, AddInSegmentType kind, List<string> warnings)
        {
            var found = new List<Segment>();
            Assembly assembly;
            try
            {
                assembly = SegmentLoader.Load(file);
            }
            catch (Exception ex)
            {
                warnings.Add("Could not load " + file + ": " + ex.Message);
                return found;
            }

            Type[] types;
            try
            {
                types = assembly.GetTypes();
            }
            catch (ReflectionTypeLoadException ex)
            {
                types = ex.Types.Where(t => t != null).ToArray();
                warnings.Add("Some types of " + file + " could not be loaded: " + ex.LoaderExceptions.FirstOrDefault()?.Message);
            }

            foreach (Type type in types)
            {
                try
                {
                    Segment segment = ToSegment(file, kind, type, warnings);
                    if (segment != null) found.Add(segment);
                }
                catch (Exception ex)
                {
                    warnings.Add(type.FullName + " in " + file + " could not be read: " + ex.Message);
                }
            }
            return found;
        }

        /// <summary>The segment that the type makes when it carries the attribute of its folder, else null.</summary>
        private static Segment ToSegment(string file, AddInSegmentType kind, Type type, List<string> warnings)
        {
            switch (kind)
            {
                case AddInSegmentType.Contract:
                    if (!type.IsDefined(typeof(AddInContractAttribute), false)) return null;
                    if (!typeof(IContract).IsAssignableFrom(type))
                    {
                        warnings.Add(type.FullName + " in " + file + " carries [AddInContract] but does not derive from IContract.");
                        return null;
                    }
                    break;
                case AddInSegmentType.AddInView:
                    if (!type.IsDefined(typeof(AddInBaseAttribute), false)) return null;
                    break;
                case AddInSegmentType.AddInSideAdapter:
                    if (!type.IsDefined(typeof(AddInAdapterAttribute), false)) return null;
                    break;
                case AddInSegmentType.HostSideAdapter:
                    if (!type.IsDefined(typeof(HostAdapterAttribute), false)) return null;
                    break;
                case AddInSegmentType.AddIn:
                    if (!type.IsDefined(typeof(AddInAttribute), false)) return null;
                    break;
            }
            var segment = Segment.FromType(kind, file, type);
            if ((kind == AddInSegmentType.AddInSideAdapter || kind == AddInSegmentType.HostSideAdapter) && segment.Takes.Length == 0)
                warnings.Add(type.FullName + " in " + file + " has no public constructor that takes one argument.");
            else if (kind == AddInSegmentType.AddIn && type.GetConstructor(Type.EmptyTypes) == null)
                warnings.Add(type.FullName + " in " + file + " has no public constructor without arguments.");
            return segment;
        }
    }

    /// <summary>The kinds of pipeline segment that the store records.</summary>
    internal enum AddInSegmentType
    {
        /// <summary>
        /// This enum is internal here and has no HostViewOfAddIn member, unlike the .NET Framework,
        /// where AddInSegmentType is a public enum that also names the host view of the add-in.
        /// </summary>
        HostSideAdapter,
        Contract,
        AddInSideAdapter,
        AddInView,
        AddIn,
    }
}
