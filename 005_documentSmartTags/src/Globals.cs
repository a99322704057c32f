namespace documentSmartTags {
    
    
    [System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
    internal sealed partial class Globals {
        
        private static ThisWorkbook _ThisWorkbook;
        
        private static Tabelle3 _Tabelle3;
        
        private Globals() {
        }
        
        internal static ThisWorkbook ThisWorkbook {
            get {
                return _ThisWorkbook;
            }
            set {
                if ((_ThisWorkbook == null)) {
                    _ThisWorkbook = value;
                }
                else {
                    throw new System.NotSupportedException();
                }
            }
        }
        
        internal static Tabelle3 Tabelle3 {
            get {
                return _Tabelle3;
            }
            set {
                if ((_Tabelle3 == null)) {
                    _Tabelle3 = value;
                }
                else {
                    throw new System.NotSupportedException();
                }
            }
        }
    }
}
