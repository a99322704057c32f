namespace documentSmartTags {
    
    
    partial class ActionsPaneControl1 {
        
        private System.ComponentModel.IContainer components = null;
        
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        private void InitializeComponent() {
            this.lblProdukt = new System.Windows.Forms.Label();
            this.lblPreis = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // lblProdukt
            // 
            this.lblProdukt.AutoSize = true;
            this.lblProdukt.Location = new System.Drawing.Point(12, 12);
            this.lblProdukt.Name = "lblProdukt";
            this.lblProdukt.Size = new System.Drawing.Size(44, 13);
            this.lblProdukt.TabIndex = 0;
            this.lblProdukt.Text = "Produkt";
            // 
            // lblPreis
            // 
            this.lblPreis.AutoSize = true;
            this.lblPreis.Location = new System.Drawing.Point(12, 36);
            this.lblPreis.Name = "lblPreis";
            this.lblPreis.Size = new System.Drawing.Size(30, 13);
            this.lblPreis.TabIndex = 1;
            this.lblPreis.Text = "Preis";
            // 
            // ActionsPaneControl1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblPreis);
            this.Controls.Add(this.lblProdukt);
            this.Name = "ActionsPaneControl1";
            this.Size = new System.Drawing.Size(200, 64);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        
        internal System.Windows.Forms.Label lblProdukt;
        internal System.Windows.Forms.Label lblPreis;
    }
}
