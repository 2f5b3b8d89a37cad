namespace MasterMind
{
    partial class ParameterekForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.label1 = new System.Windows.Forms.Label();
            this.numericUpDownSzinszam = new System.Windows.Forms.NumericUpDown();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.numericUpDownLukszam = new System.Windows.Forms.NumericUpDown();
            this.numericUpDownKitalaloSorokSzama = new System.Windows.Forms.NumericUpDown();
            this.buttonOK = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownSzinszam)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownLukszam)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownKitalaloSorokSzama)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(13, 58);
            this.label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(191, 20);
            this.label1.TabIndex = 0;
            this.label1.Text = "lukak száma (2-színszám)";
            // 
            // numericUpDownSzinszam
            // 
            this.numericUpDownSzinszam.Location = new System.Drawing.Point(172, 13);
            this.numericUpDownSzinszam.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
            this.numericUpDownSzinszam.Maximum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.numericUpDownSzinszam.Minimum = new decimal(new int[] {
            4,
            0,
            0,
            0});
            this.numericUpDownSzinszam.Name = "numericUpDownSzinszam";
            this.numericUpDownSzinszam.Size = new System.Drawing.Size(52, 26);
            this.numericUpDownSzinszam.TabIndex = 1;
            this.numericUpDownSzinszam.Value = new decimal(new int[] {
            4,
            0,
            0,
            0});
            this.numericUpDownSzinszam.ValueChanged += new System.EventHandler(this.numericUpDownSzinszam_ValueChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(13, 15);
            this.label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(151, 20);
            this.label2.TabIndex = 2;
            this.label2.Text = "színek száma (4-10)";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(13, 101);
            this.label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(198, 20);
            this.label3.TabIndex = 3;
            this.label3.Text = "kitaláló sorok száma (5-20)";
            // 
            // numericUpDownLukszam
            // 
            this.numericUpDownLukszam.Location = new System.Drawing.Point(212, 56);
            this.numericUpDownLukszam.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
            this.numericUpDownLukszam.Maximum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.numericUpDownLukszam.Minimum = new decimal(new int[] {
            2,
            0,
            0,
            0});
            this.numericUpDownLukszam.Name = "numericUpDownLukszam";
            this.numericUpDownLukszam.Size = new System.Drawing.Size(52, 26);
            this.numericUpDownLukszam.TabIndex = 4;
            this.numericUpDownLukszam.Value = new decimal(new int[] {
            4,
            0,
            0,
            0});
            // 
            // numericUpDownKitalaloSorokSzama
            // 
            this.numericUpDownKitalaloSorokSzama.Location = new System.Drawing.Point(219, 99);
            this.numericUpDownKitalaloSorokSzama.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
            this.numericUpDownKitalaloSorokSzama.Maximum = new decimal(new int[] {
            20,
            0,
            0,
            0});
            this.numericUpDownKitalaloSorokSzama.Minimum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.numericUpDownKitalaloSorokSzama.Name = "numericUpDownKitalaloSorokSzama";
            this.numericUpDownKitalaloSorokSzama.Size = new System.Drawing.Size(52, 26);
            this.numericUpDownKitalaloSorokSzama.TabIndex = 5;
            this.numericUpDownKitalaloSorokSzama.Value = new decimal(new int[] {
            5,
            0,
            0,
            0});
            // 
            // buttonOK
            // 
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(12, 133);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(259, 71);
            this.buttonOK.TabIndex = 6;
            this.buttonOK.Text = "Paraméterek mentése és Új játék";
            this.buttonOK.UseVisualStyleBackColor = true;
            // 
            // ParameterekForm
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(9F, 20F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(282, 216);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.numericUpDownKitalaloSorokSzama);
            this.Controls.Add(this.numericUpDownLukszam);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.numericUpDownSzinszam);
            this.Controls.Add(this.label1);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
            this.Name = "ParameterekForm";
            this.Text = "MM paraméterek";
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownSzinszam)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownLukszam)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownKitalaloSorokSzama)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        public System.Windows.Forms.NumericUpDown numericUpDownSzinszam;
        public System.Windows.Forms.NumericUpDown numericUpDownLukszam;
        public System.Windows.Forms.NumericUpDown numericUpDownKitalaloSorokSzama;
        private System.Windows.Forms.Button buttonOK;
    }
}
