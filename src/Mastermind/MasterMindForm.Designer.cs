namespace MasterMind
{
    partial class MasterMindForm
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
            this.buttonErtekelj = new System.Windows.Forms.Button();
            this.buttonUjJatek = new System.Windows.Forms.Button();
            this.buttonParameterek = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonErtekelj
            // 
            this.buttonErtekelj.Location = new System.Drawing.Point(6, 5);
            this.buttonErtekelj.Name = "buttonErtekelj";
            this.buttonErtekelj.Size = new System.Drawing.Size(58, 23);
            this.buttonErtekelj.TabIndex = 0;
            this.buttonErtekelj.Text = "Értékelj";
            this.buttonErtekelj.UseVisualStyleBackColor = true;
            this.buttonErtekelj.Click += new System.EventHandler(this.buttonErtekelj_Click);
            // 
            // buttonUjJatek
            // 
            this.buttonUjJatek.Location = new System.Drawing.Point(70, 5);
            this.buttonUjJatek.Name = "buttonUjJatek";
            this.buttonUjJatek.Size = new System.Drawing.Size(58, 23);
            this.buttonUjJatek.TabIndex = 1;
            this.buttonUjJatek.Text = "Új játék";
            this.buttonUjJatek.UseVisualStyleBackColor = true;
            this.buttonUjJatek.Click += new System.EventHandler(this.buttonUjJatek_Click);
            // 
            // buttonParameterek
            // 
            this.buttonParameterek.Location = new System.Drawing.Point(134, 5);
            this.buttonParameterek.Name = "buttonParameterek";
            this.buttonParameterek.Size = new System.Drawing.Size(85, 23);
            this.buttonParameterek.TabIndex = 2;
            this.buttonParameterek.Text = "Paraméterek";
            this.buttonParameterek.UseVisualStyleBackColor = true;
            this.buttonParameterek.Click += new System.EventHandler(this.buttonParameterek_Click);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.Silver;
            this.ClientSize = new System.Drawing.Size(264, 350);
            this.Controls.Add(this.buttonParameterek);
            this.Controls.Add(this.buttonUjJatek);
            this.Controls.Add(this.buttonErtekelj);
            this.DoubleBuffered = true;
            this.Name = "Form1";
            this.Text = "MasterMind";
            this.SizeChanged += new System.EventHandler(this.Form1_SizeChanged);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.Form1_Paint);
            this.MouseClick += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseClick);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Button buttonErtekelj;
        private System.Windows.Forms.Button buttonUjJatek;
        private System.Windows.Forms.Button buttonParameterek;
    }
}
