namespace documentSmartTags {
    using Microsoft.VisualBasic;
    using Microsoft.VisualStudio.Tools.Applications.Runtime;
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using Excel = Microsoft.Office.Interop.Excel;
    using Office = Microsoft.Office.Core;
    using Microsoft.Office.Tools.Excel;
    
    
    [Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0)]
    [System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name = "FullTrust")]
    public sealed class ThisWorkbook : Microsoft.Office.Tools.Excel.Workbook, Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint {
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("ActionsPane")]
        private Microsoft.Office.Tools.ActionsPane _ActionsPane;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("ThisApplication")]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private Microsoft.Office.Interop.Excel.Application _ThisApplication;

        [System.Runtime.CompilerServices.AccessedThroughProperty("actPreisKürzen")]
        private Microsoft.Office.Tools.Excel.Action _actPreisKürzen;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("actPreisWeiten")]
        private Microsoft.Office.Tools.Excel.Action _actPreisWeiten;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("actPreisAbnähen")]
        private Microsoft.Office.Tools.Excel.Action _actPreisAbnähen;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("actPreisFüttern")]
        private Microsoft.Office.Tools.Excel.Action _actPreisFüttern;

        private ActionsPaneControl1 apc;

        private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();

        internal Microsoft.Office.Tools.ActionsPane ActionsPane {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._ActionsPane;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                this._ActionsPane = value;
            }
        }

        internal Microsoft.Office.Interop.Excel.Application ThisApplication {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._ThisApplication;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                this._ThisApplication = value;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public ThisWorkbook() : 
                base("ThisWorkbook", "ThisWorkbook") {
            this.Startup += new System.EventHandler(this.ThisWorkbook_Startup);
            this.Shutdown += new System.EventHandler(this.ThisWorkbook_Shutdown);
            List<WeakReference> l = __ENCList;
            System.Threading.Monitor.Enter(l);
            try {
                __ENCList.Add(new WeakReference(this));
            }
            finally {
                System.Threading.Monitor.Exit(l);
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        protected override void Initialize() {
            base.Initialize();
            this.ThisApplication = this.GetHostItem<Microsoft.Office.Interop.Excel.Application>(typeof(Microsoft.Office.Interop.Excel.Application), "Application");
            Globals.ThisWorkbook = this;
            System.Windows.Forms.Application.EnableVisualStyles();
            this.InitializeCachedData();
            this.InitializeControls();
            this.InitializeComponents();
            this.InitializeData();
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        protected override void FinishInitialization() {
            this.OnStartup();
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        protected override void InitializeDataBindings() {
            this.BeginInitialization();
            this.BindToData();
            EndInitialization();
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void InitializeCachedData() {
            if ((this.DataHost == null)) {
                return;
            }
            if (this.DataHost.IsCacheInitialized) {
                this.DataHost.FillCachedData(this);
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void InitializeData() {
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void BindToData() {
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void StartCaching(string MemberName) {
            this.DataHost.StartCaching(this, MemberName);
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void StopCaching(string MemberName) {
            this.DataHost.StopCaching(this, MemberName);
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private bool IsCached(string MemberName) {
            return this.DataHost.IsCached(this, MemberName);
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void BeginInitialization() {
            this.BeginInit();
            this.ActionsPane.BeginInit();
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void EndInitialization() {
            this.ActionsPane.EndInit();
            this.EndInit();
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void InitializeControls() {
            this.ActionsPane = new Microsoft.Office.Tools.ActionsPane(this.ItemProvider, this.HostContext, "ActionsPane", this, "ActionsPane");
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private void InitializeComponents() {
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        private bool NeedsFill(string MemberName) {
            return this.DataHost.NeedsFill(this, MemberName);
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")]
        protected override void OnShutdown() {
            this.ActionsPane.Dispose();
            base.OnShutdown();
        }

        private Microsoft.Office.Tools.Excel.Action actPreisKürzen {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._actPreisKürzen;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                Microsoft.Office.Tools.Excel.ActionClickEventHandler eh = new Microsoft.Office.Tools.Excel.ActionClickEventHandler(this.actPreisKürzen_Click);
                if ((this._actPreisKürzen != null)) {
                    this._actPreisKürzen.Click -= eh;
                }
                this._actPreisKürzen = value;
                if ((this._actPreisKürzen != null)) {
                    this._actPreisKürzen.Click += eh;
                }
            }
        }
        
        private Microsoft.Office.Tools.Excel.Action actPreisWeiten {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._actPreisWeiten;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                Microsoft.Office.Tools.Excel.ActionClickEventHandler eh = new Microsoft.Office.Tools.Excel.ActionClickEventHandler(this.actPreisWeiten_Click);
                if ((this._actPreisWeiten != null)) {
                    this._actPreisWeiten.Click -= eh;
                }
                this._actPreisWeiten = value;
                if ((this._actPreisWeiten != null)) {
                    this._actPreisWeiten.Click += eh;
                }
            }
        }
        
        private Microsoft.Office.Tools.Excel.Action actPreisAbnähen {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._actPreisAbnähen;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                Microsoft.Office.Tools.Excel.ActionClickEventHandler eh = new Microsoft.Office.Tools.Excel.ActionClickEventHandler(this.actPreisAbnähen_Click);
                if ((this._actPreisAbnähen != null)) {
                    this._actPreisAbnähen.Click -= eh;
                }
                this._actPreisAbnähen = value;
                if ((this._actPreisAbnähen != null)) {
                    this._actPreisAbnähen.Click += eh;
                }
            }
        }
        
        private Microsoft.Office.Tools.Excel.Action actPreisFüttern {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._actPreisFüttern;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                Microsoft.Office.Tools.Excel.ActionClickEventHandler eh = new Microsoft.Office.Tools.Excel.ActionClickEventHandler(this.actPreisFüttern_Click);
                if ((this._actPreisFüttern != null)) {
                    this._actPreisFüttern.Click -= eh;
                }
                this._actPreisFüttern = value;
                if ((this._actPreisFüttern != null)) {
                    this._actPreisFüttern.Click += eh;
                }
            }
        }
        
        private void ThisWorkbook_Startup(object sender, System.EventArgs e) {
            Microsoft.Office.Tools.Excel.SmartTag PreisSmartTag = new Microsoft.Office.Tools.Excel.SmartTag("urn:ep:dranoRen#Preis", "Preis");
            PreisSmartTag.Terms.AddRange(new string[] {
                        "Jacke",
                        "Hose",
                        "Mantel"});
            this.actPreisKürzen = new Microsoft.Office.Tools.Excel.Action("Kürzen");
            this.actPreisWeiten = new Microsoft.Office.Tools.Excel.Action("Weiten");
            this.actPreisAbnähen = new Microsoft.Office.Tools.Excel.Action("Abnähen");
            this.actPreisFüttern = new Microsoft.Office.Tools.Excel.Action("Füttern");
            PreisSmartTag.Actions = new Microsoft.Office.Tools.Excel.Action[] {
                    this.actPreisKürzen,
                    this.actPreisWeiten,
                    this.actPreisAbnähen,
                    this.actPreisFüttern};
            Globals.ThisWorkbook.VstoSmartTags.Add(PreisSmartTag);
        }
        
        private void ThisWorkbook_Shutdown(object sender, System.EventArgs e) {
        }

        private void actPreisAbnähen_Click(object sender, Microsoft.Office.Tools.Excel.ActionEventArgs e) {
            Microsoft.Office.Tools.Excel.Action act = (Microsoft.Office.Tools.Excel.Action)sender;
            if (apc == null) {
                apc = new ActionsPaneControl1();
                Globals.ThisWorkbook.ActionsPane.Controls.Add(apc);
            }
            apc.lblProdukt.Text = act.Caption + " - " + e.Text;
            apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(5.99, "Currency");
            ((Microsoft.Office.Core.CommandBars)(Globals.ThisWorkbook.Application.CommandBars))["Task Pane"].Visible = true;
            Globals.ThisWorkbook.ActionsPane.Show();
        }
        
        private void actPreisFüttern_Click(object sender, Microsoft.Office.Tools.Excel.ActionEventArgs e) {
            string text;

            Microsoft.Office.Tools.Excel.Action act = (Microsoft.Office.Tools.Excel.Action)sender;

            if (apc == null) {
                apc = new ActionsPaneControl1();
                Globals.ThisWorkbook.ActionsPane.Controls.Add(apc);
            }
            apc.lblProdukt.Text = act.Caption + " - " + e.Text;
            text = e.Text;
            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(text, "Mantel", false) == 0) {
                apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(16.99, "Currency");
            } else {
                apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(9.99, "Currency");
            }
            ((Microsoft.Office.Core.CommandBars)(Globals.ThisWorkbook.Application.CommandBars))["Task Pane"].Visible = true;
            Globals.ThisWorkbook.ActionsPane.Show();
        }
        
        private void actPreisKürzen_Click(object sender, Microsoft.Office.Tools.Excel.ActionEventArgs e) {
            string text;
            Microsoft.Office.Tools.Excel.Action act = (Microsoft.Office.Tools.Excel.Action)sender;
            if (apc == null) {
                apc = new ActionsPaneControl1();
                Globals.ThisWorkbook.ActionsPane.Controls.Add(apc);
            }
            apc.lblProdukt.Text = act.Caption + " - " + e.Text;
            text = e.Text;
            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(text, "Mantel", false) == 0) {
                apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(4.99, "Currency");
            } else {
                apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(3.99, "Currency");
            }
            ((Microsoft.Office.Core.CommandBars)(Globals.ThisWorkbook.Application.CommandBars))["Task Pane"].Visible = true;
            Globals.ThisWorkbook.ActionsPane.Show();
        }
        
        private void actPreisWeiten_Click(object sender, Microsoft.Office.Tools.Excel.ActionEventArgs e) {
            Microsoft.Office.Tools.Excel.Action act = (Microsoft.Office.Tools.Excel.Action)sender;
            if (apc == null) {
                apc = new ActionsPaneControl1();
                Globals.ThisWorkbook.ActionsPane.Controls.Add(apc);
            }
            apc.lblProdukt.Text = act.Caption + " - " + e.Text;
            apc.lblPreis.Text = Microsoft.VisualBasic.Strings.Format(7.99, "Currency");
            ((Microsoft.Office.Core.CommandBars)(Globals.ThisWorkbook.Application.CommandBars))["Task Pane"].Visible = true;
            Globals.ThisWorkbook.ActionsPane.Show();
        }
    }
}
