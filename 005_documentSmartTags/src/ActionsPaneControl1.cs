namespace documentSmartTags {
    
    
    /// <summary>The pane's view of the chosen smart-tag action: the product and its price.</summary>
    public partial class ActionsPaneControl1 : System.Windows.Forms.UserControl {
        
        public ActionsPaneControl1() {
            InitializeComponent();
        }
    }
}
