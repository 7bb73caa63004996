namespace Lorvinix.DBProxy.Properties {
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
    internal class Resources {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources() {
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Lorvinix.DBProxy.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }
        
        internal static string rEmptyOrSpace {
            get {
                return ResourceManager.GetString("rEmptyOrSpace", resourceCulture);
            }
        }
        
        internal static string rsCannotRead {
            get {
                return ResourceManager.GetString("rsCannotRead", resourceCulture);
            }
        }
        
        internal static string rsCheckSQLFail {
            get {
                return ResourceManager.GetString("rsCheckSQLFail", resourceCulture);
            }
        }
        
        internal static string rsCreateEmptyDB {
            get {
                return ResourceManager.GetString("rsCreateEmptyDB", resourceCulture);
            }
        }
        
        internal static string rsCreateFailed {
            get {
                return ResourceManager.GetString("rsCreateFailed", resourceCulture);
            }
        }
        
        internal static string rsDatabase {
            get {
                return ResourceManager.GetString("rsDatabase", resourceCulture);
            }
        }
        
        internal static string rsDelete {
            get {
                return ResourceManager.GetString("rsDelete", resourceCulture);
            }
        }
        
        internal static string rsError {
            get {
                return ResourceManager.GetString("rsError", resourceCulture);
            }
        }
        
        internal static string rsExecuteSQL {
            get {
                return ResourceManager.GetString("rsExecuteSQL", resourceCulture);
            }
        }
        
        internal static string rsExist {
            get {
                return ResourceManager.GetString("rsExist", resourceCulture);
            }
        }
        
        internal static string rsFailed {
            get {
                return ResourceManager.GetString("rsFailed", resourceCulture);
            }
        }
        
        internal static string rsInstallPath {
            get {
                return ResourceManager.GetString("rsInstallPath", resourceCulture);
            }
        }
        
        internal static string rsNo {
            get {
                return ResourceManager.GetString("rsNo", resourceCulture);
            }
        }
        
        internal static string rsNotExist {
            get {
                return ResourceManager.GetString("rsNotExist", resourceCulture);
            }
        }
        
        internal static string rsTryAgain {
            get {
                return ResourceManager.GetString("rsTryAgain", resourceCulture);
            }
        }
        
        internal static string rsTryOtherName {
            get {
                return ResourceManager.GetString("rsTryOtherName", resourceCulture);
            }
        }
        
        internal static string rsYes {
            get {
                return ResourceManager.GetString("rsYes", resourceCulture);
            }
        }
    }
}
