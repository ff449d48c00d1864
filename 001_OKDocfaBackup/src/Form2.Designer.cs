using System;

namespace OK_DocfaBackup
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Form2 : System.Windows.Forms.Form
    {

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Form2));
            Button1 = new System.Windows.Forms.Button();
            TextBox1 = new System.Windows.Forms.TextBox();
            Label1 = new System.Windows.Forms.Label();
            ListBox1 = new System.Windows.Forms.ListBox();
            Button2 = new System.Windows.Forms.Button();
            Button5 = new System.Windows.Forms.Button();
            Button6 = new System.Windows.Forms.Button();
            FolderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            Label2 = new System.Windows.Forms.Label();
            Label3 = new System.Windows.Forms.Label();
            Button7 = new System.Windows.Forms.Button();
            Label4 = new System.Windows.Forms.Label();
            Button9 = new System.Windows.Forms.Button();
            Button10 = new System.Windows.Forms.Button();
            Button11 = new System.Windows.Forms.Button();
            Label5 = new System.Windows.Forms.Label();
            WebBrowser1 = new System.Windows.Forms.WebBrowser();
            ToolStrip1 = new System.Windows.Forms.ToolStrip();
            ToolStripButton1 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton2 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton13 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton5 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton3 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton4 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton12 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton15 = new System.Windows.Forms.ToolStripButton();
            ToolStrip2 = new System.Windows.Forms.ToolStrip();
            ToolStripButton6 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton7 = new System.Windows.Forms.ToolStripButton();
            ToolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripButton8 = new System.Windows.Forms.ToolStripButton();
            ToolStripButton9 = new System.Windows.Forms.ToolStripButton();
            ToolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripButton10 = new System.Windows.Forms.ToolStripButton();
            ToolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripButton11 = new System.Windows.Forms.ToolStripButton();
            Button3 = new System.Windows.Forms.Button();
            ToolStrip1.SuspendLayout();
            ToolStrip2.SuspendLayout();
            SuspendLayout();
            // 
            // Button1
            // 
            Button1.BackColor = System.Drawing.Color.Lime;
            Button1.Cursor = System.Windows.Forms.Cursors.Hand;
            Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 12f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            Button1.Location = new System.Drawing.Point(10, 102);
            Button1.Name = "Button1";
            Button1.Size = new System.Drawing.Size(274, 38);
            Button1.TabIndex = 0;
            Button1.Text = "Esegui Backup";
            Button1.UseVisualStyleBackColor = false;
            // 
            // TextBox1
            // 
            TextBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            TextBox1.Location = new System.Drawing.Point(13, 76);
            TextBox1.Name = "TextBox1";
            TextBox1.Size = new System.Drawing.Size(271, 22);
            TextBox1.TabIndex = 1;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            Label1.Location = new System.Drawing.Point(11, 57);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(211, 16);
            Label1.TabIndex = 2;
            Label1.Text = "Nome da dare al Backup di Docfa";
            // 
            // ListBox1
            // 
            ListBox1.Font = new System.Drawing.Font("Courier New", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            ListBox1.FormattingEnabled = true;
            ListBox1.ItemHeight = 16;
            ListBox1.Location = new System.Drawing.Point(300, 66);
            ListBox1.Name = "ListBox1";
            ListBox1.Size = new System.Drawing.Size(197, 436);
            ListBox1.TabIndex = 3;
            // 
            // Button2
            // 
            Button2.BackColor = System.Drawing.Color.FromArgb(192, 255, 192);
            Button2.Cursor = System.Windows.Forms.Cursors.Hand;
            Button2.Location = new System.Drawing.Point(10, 146);
            Button2.Name = "Button2";
            Button2.Size = new System.Drawing.Size(273, 38);
            Button2.TabIndex = 4;
            Button2.Text = "Ripristina Backup in Docfa";
            Button2.UseVisualStyleBackColor = false;
            // 
            // Button5
            // 
            Button5.Cursor = System.Windows.Forms.Cursors.Hand;
            Button5.Location = new System.Drawing.Point(506, 157);
            Button5.Name = "Button5";
            Button5.Size = new System.Drawing.Size(197, 38);
            Button5.TabIndex = 7;
            Button5.Text = "Esporta Cartella Backup";
            Button5.UseVisualStyleBackColor = true;
            // 
            // Button6
            // 
            Button6.Cursor = System.Windows.Forms.Cursors.Hand;
            Button6.Location = new System.Drawing.Point(506, 201);
            Button6.Name = "Button6";
            Button6.Size = new System.Drawing.Size(197, 38);
            Button6.TabIndex = 8;
            Button6.Text = "Importa Cartella Backup";
            Button6.UseVisualStyleBackColor = true;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Cursor = System.Windows.Forms.Cursors.Hand;
            Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            Label2.Location = new System.Drawing.Point(297, 31);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(69, 13);
            Label2.TabIndex = 9;
            Label2.Text = "Lista Backup";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.BackColor = System.Drawing.Color.Lime;
            Label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            Label3.Location = new System.Drawing.Point(281, 206);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(209, 25);
            Label3.TabIndex = 10;
            Label3.Text = "Attendere, prego...";
            Label3.Visible = false;
            // 
            // Button7
            // 
            Button7.BackColor = System.Drawing.Color.FromArgb(255, 128, 255);
            Button7.Cursor = System.Windows.Forms.Cursors.Hand;
            Button7.Location = new System.Drawing.Point(506, 344);
            Button7.Name = "Button7";
            Button7.Size = new System.Drawing.Size(197, 38);
            Button7.TabIndex = 11;
            Button7.Text = "Vuota Docfa (azzera archivio)";
            Button7.UseVisualStyleBackColor = false;
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Font = new System.Drawing.Font("Bauhaus 93", 27.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            Label4.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0);
            Label4.Location = new System.Drawing.Point(9, 9);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(283, 42);
            Label4.TabIndex = 13;
            Label4.Text = "DocFa_Backup";
            // 
            // Button9
            // 
            Button9.BackColor = System.Drawing.Color.Aqua;
            Button9.Cursor = System.Windows.Forms.Cursors.Hand;
            Button9.Location = new System.Drawing.Point(506, 300);
            Button9.Name = "Button9";
            Button9.Size = new System.Drawing.Size(197, 38);
            Button9.TabIndex = 14;
            Button9.Text = "Elimina Backup";
            Button9.UseVisualStyleBackColor = false;
            // 
            // Button10
            // 
            Button10.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
            Button10.Cursor = System.Windows.Forms.Cursors.Hand;
            Button10.Location = new System.Drawing.Point(506, 66);
            Button10.Name = "Button10";
            Button10.Size = new System.Drawing.Size(197, 38);
            Button10.TabIndex = 15;
            Button10.Text = "Esporta come ZIP";
            Button10.UseVisualStyleBackColor = false;
            // 
            // Button11
            // 
            Button11.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
            Button11.Cursor = System.Windows.Forms.Cursors.Hand;
            Button11.Location = new System.Drawing.Point(506, 110);
            Button11.Name = "Button11";
            Button11.Size = new System.Drawing.Size(197, 38);
            Button11.TabIndex = 16;
            Button11.Text = "Importa da ZIP";
            Button11.UseVisualStyleBackColor = false;
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Cursor = System.Windows.Forms.Cursors.Hand;
            Label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            Label5.Location = new System.Drawing.Point(11, 202);
            Label5.Name = "Label5";
            Label5.Size = new System.Drawing.Size(93, 16);
            Label5.TabIndex = 17;
            Label5.Text = "Cartella Docfa";
            // 
            // WebBrowser1
            // 
            WebBrowser1.Location = new System.Drawing.Point(14, 234);
            WebBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
            WebBrowser1.Name = "WebBrowser1";
            WebBrowser1.Size = new System.Drawing.Size(269, 268);
            WebBrowser1.TabIndex = 18;
            // 
            // ToolStrip1
            // 
            ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom;
            ToolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { ToolStripButton1, ToolStripButton2, ToolStripButton13, ToolStripButton5, ToolStripButton3, ToolStripButton4, ToolStripButton12, ToolStripButton15 });
            ToolStrip1.Location = new System.Drawing.Point(0, 510);
            ToolStrip1.Name = "ToolStrip1";
            ToolStrip1.Size = new System.Drawing.Size(708, 25);
            ToolStrip1.TabIndex = 21;
            ToolStrip1.Text = "ToolStrip1";
            // 
            // ToolStripButton1
            // 
            ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            ToolStripButton1.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton1.Image");
            ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton1.Name = "ToolStripButton1";
            ToolStripButton1.Size = new System.Drawing.Size(106, 22);
            ToolStripButton1.Text = "OK_GeoMappa";
            // 
            // ToolStripButton2
            // 
            ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            ToolStripButton2.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton2.Image");
            ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton2.Name = "ToolStripButton2";
            ToolStripButton2.Size = new System.Drawing.Size(23, 22);
            ToolStripButton2.Text = "ToolStripButton2";
            ToolStripButton2.ToolTipText = "Scatta una Foto";
            // 
            // ToolStripButton13
            // 
            ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            ToolStripButton13.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton13.Image");
            ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton13.Name = "ToolStripButton13";
            ToolStripButton13.Size = new System.Drawing.Size(23, 22);
            ToolStripButton13.Text = "ToolStripButton13";
            ToolStripButton13.ToolTipText = "Torna a OK_GeoMappa";
            ToolStripButton13.Visible = false;
            // 
            // ToolStripButton5
            // 
            ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            ToolStripButton5.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton5.Image");
            ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton5.Name = "ToolStripButton5";
            ToolStripButton5.Size = new System.Drawing.Size(23, 22);
            ToolStripButton5.Text = "Aggiungimi al Desk";
            // 
            // ToolStripButton3
            // 
            ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton3.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton3.Image");
            ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton3.Name = "ToolStripButton3";
            ToolStripButton3.Size = new System.Drawing.Size(78, 22);
            ToolStripButton3.Text = "OmniaDocfa";
            // 
            // ToolStripButton4
            // 
            ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton4.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton4.Image");
            ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton4.Name = "ToolStripButton4";
            ToolStripButton4.Size = new System.Drawing.Size(76, 22);
            ToolStripButton4.Text = "Attiva Docfa";
            // 
            // ToolStripButton12
            // 
            ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton12.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton12.Image");
            ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton12.Name = "ToolStripButton12";
            ToolStripButton12.Size = new System.Drawing.Size(140, 22);
            ToolStripButton12.Text = "Archivi Provinciali Docfa";
            // 
            // ToolStripButton15
            // 
            ToolStripButton15.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton15.Image");
            ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton15.Name = "ToolStripButton15";
            ToolStripButton15.Size = new System.Drawing.Size(74, 22);
            ToolStripButton15.Text = "Faccio io";
            // 
            // ToolStrip2
            // 
            ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right;
            ToolStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { ToolStripButton6, ToolStripButton7, ToolStripSeparator1, ToolStripButton8, ToolStripButton9, ToolStripSeparator2, ToolStripButton10, ToolStripSeparator3, ToolStripButton11 });
            ToolStrip2.Location = new System.Drawing.Point(717, 0);
            ToolStrip2.Name = "ToolStrip2";
            ToolStrip2.Size = new System.Drawing.Size(137, 515);
            ToolStrip2.TabIndex = 22;
            ToolStrip2.Text = "ToolStrip2";
            ToolStrip2.Visible = false;
            // 
            // ToolStripButton6
            // 
            ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton6.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton6.Image");
            ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton6.Name = "ToolStripButton6";
            ToolStripButton6.Size = new System.Drawing.Size(134, 19);
            ToolStripButton6.Text = "Esporta come ZIP";
            // 
            // ToolStripButton7
            // 
            ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton7.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton7.Image");
            ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton7.Name = "ToolStripButton7";
            ToolStripButton7.Size = new System.Drawing.Size(134, 19);
            ToolStripButton7.Text = "Importa da ZIP";
            // 
            // ToolStripSeparator1
            // 
            ToolStripSeparator1.Name = "ToolStripSeparator1";
            ToolStripSeparator1.Size = new System.Drawing.Size(134, 6);
            // 
            // ToolStripButton8
            // 
            ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton8.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton8.Image");
            ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton8.Name = "ToolStripButton8";
            ToolStripButton8.Size = new System.Drawing.Size(134, 19);
            ToolStripButton8.Text = "Esporta cartella Backup";
            // 
            // ToolStripButton9
            // 
            ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton9.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton9.Image");
            ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton9.Name = "ToolStripButton9";
            ToolStripButton9.Size = new System.Drawing.Size(134, 19);
            ToolStripButton9.Text = "Importa cartella Backup";
            // 
            // ToolStripSeparator2
            // 
            ToolStripSeparator2.Name = "ToolStripSeparator2";
            ToolStripSeparator2.Size = new System.Drawing.Size(134, 6);
            // 
            // ToolStripButton10
            // 
            ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton10.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton10.Image");
            ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton10.Name = "ToolStripButton10";
            ToolStripButton10.Size = new System.Drawing.Size(134, 19);
            ToolStripButton10.Text = "Elimina Backup";
            // 
            // ToolStripSeparator3
            // 
            ToolStripSeparator3.Name = "ToolStripSeparator3";
            ToolStripSeparator3.Size = new System.Drawing.Size(134, 6);
            // 
            // ToolStripButton11
            // 
            ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            ToolStripButton11.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton11.Image");
            ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton11.Name = "ToolStripButton11";
            ToolStripButton11.Size = new System.Drawing.Size(134, 19);
            ToolStripButton11.Text = "Vuota Docfa";
            ToolStripButton11.ToolTipText = "Vuota Docfa (azzera archivio)";
            // 
            // Button3
            // 
            Button3.BackColor = System.Drawing.Color.FromArgb(192, 192, 255);
            Button3.Location = new System.Drawing.Point(506, 428);
            Button3.Name = "Button3";
            Button3.Size = new System.Drawing.Size(197, 38);
            Button3.TabIndex = 24;
            Button3.Text = "Archivio OUT";
            Button3.UseVisualStyleBackColor = false;
            Button3.Visible = false;
            // 
            // Form2
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.Color.FromArgb(255, 192, 128);
            ClientSize = new System.Drawing.Size(708, 535);
            Controls.Add(Button3);
            Controls.Add(ToolStrip2);
            Controls.Add(ToolStrip1);
            Controls.Add(WebBrowser1);
            Controls.Add(Label5);
            Controls.Add(Button11);
            Controls.Add(Button10);
            Controls.Add(Button9);
            Controls.Add(Label4);
            Controls.Add(Button7);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(Button6);
            Controls.Add(Button5);
            Controls.Add(Button2);
            Controls.Add(ListBox1);
            Controls.Add(Label1);
            Controls.Add(TextBox1);
            Controls.Add(Button1);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Form2";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "Gestione Backup Docfa";
            ToolStrip1.ResumeLayout(false);
            ToolStrip1.PerformLayout();
            ToolStrip2.ResumeLayout(false);
            ToolStrip2.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        private System.Windows.Forms.Button _Button1;

        internal virtual System.Windows.Forms.Button Button1
        {
            get
            {
                return _Button1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button1_Click;
                if (_Button1 != null)
                {
                    _Button1.Click -= eventHandler;
                }

                _Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.TextBox _TextBox1;

        internal virtual System.Windows.Forms.TextBox TextBox1
        {
            get
            {
                return _TextBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyEventHandler keyDownEventHandler = TextBox1_KeyDown;
                EventHandler textChangedEventHandler = TextBox1_TextChanged;
                if (_TextBox1 != null)
                {
                    _TextBox1.KeyDown -= keyDownEventHandler;
                    _TextBox1.TextChanged -= textChangedEventHandler;
                }

                _TextBox1 = value;
                if (_TextBox1 != null)
                {
                    _TextBox1.KeyDown += keyDownEventHandler;
                    _TextBox1.TextChanged += textChangedEventHandler;
                }
            }
        }

        private System.Windows.Forms.Label _Label1;

        internal virtual System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private System.Windows.Forms.ListBox _ListBox1;

        internal virtual System.Windows.Forms.ListBox ListBox1
        {
            get
            {
                return _ListBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ListBox1_SelectedIndexChanged;
                if (_ListBox1 != null)
                {
                    _ListBox1.SelectedIndexChanged -= eventHandler;
                }

                _ListBox1 = value;
                if (_ListBox1 != null)
                {
                    _ListBox1.SelectedIndexChanged += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button2;

        internal virtual System.Windows.Forms.Button Button2
        {
            get
            {
                return _Button2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button2_Click;
                if (_Button2 != null)
                {
                    _Button2.Click -= eventHandler;
                }

                _Button2 = value;
                if (_Button2 != null)
                {
                    _Button2.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button5;

        internal virtual System.Windows.Forms.Button Button5
        {
            get
            {
                return _Button5;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button5_Click;
                if (_Button5 != null)
                {
                    _Button5.Click -= eventHandler;
                }

                _Button5 = value;
                if (_Button5 != null)
                {
                    _Button5.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button6;

        internal virtual System.Windows.Forms.Button Button6
        {
            get
            {
                return _Button6;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button6_Click;
                if (_Button6 != null)
                {
                    _Button6.Click -= eventHandler;
                }

                _Button6 = value;
                if (_Button6 != null)
                {
                    _Button6.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.FolderBrowserDialog _FolderBrowserDialog1;

        internal virtual System.Windows.Forms.FolderBrowserDialog FolderBrowserDialog1
        {
            get
            {
                return _FolderBrowserDialog1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _FolderBrowserDialog1 = value;
            }
        }

        private System.Windows.Forms.Label _Label2;

        internal virtual System.Windows.Forms.Label Label2
        {
            get
            {
                return _Label2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Label2_Click;
                if (_Label2 != null)
                {
                    _Label2.Click -= eventHandler;
                }

                _Label2 = value;
                if (_Label2 != null)
                {
                    _Label2.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Label _Label3;

        internal virtual System.Windows.Forms.Label Label3
        {
            get
            {
                return _Label3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private System.Windows.Forms.Button _Button7;

        internal virtual System.Windows.Forms.Button Button7
        {
            get
            {
                return _Button7;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button7_Click;
                if (_Button7 != null)
                {
                    _Button7.Click -= eventHandler;
                }

                _Button7 = value;
                if (_Button7 != null)
                {
                    _Button7.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Label _Label4;

        internal virtual System.Windows.Forms.Label Label4
        {
            get
            {
                return _Label4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private System.Windows.Forms.Button _Button9;

        internal virtual System.Windows.Forms.Button Button9
        {
            get
            {
                return _Button9;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button9_Click;
                if (_Button9 != null)
                {
                    _Button9.Click -= eventHandler;
                }

                _Button9 = value;
                if (_Button9 != null)
                {
                    _Button9.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button10;

        internal virtual System.Windows.Forms.Button Button10
        {
            get
            {
                return _Button10;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button10_Click;
                if (_Button10 != null)
                {
                    _Button10.Click -= eventHandler;
                }

                _Button10 = value;
                if (_Button10 != null)
                {
                    _Button10.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button11;

        internal virtual System.Windows.Forms.Button Button11
        {
            get
            {
                return _Button11;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button11_Click;
                if (_Button11 != null)
                {
                    _Button11.Click -= eventHandler;
                }

                _Button11 = value;
                if (_Button11 != null)
                {
                    _Button11.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Label _Label5;

        internal virtual System.Windows.Forms.Label Label5
        {
            get
            {
                return _Label5;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Label5_Click;
                if (_Label5 != null)
                {
                    _Label5.Click -= eventHandler;
                }

                _Label5 = value;
                if (_Label5 != null)
                {
                    _Label5.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.WebBrowser _WebBrowser1;

        protected virtual System.Windows.Forms.WebBrowser WebBrowser1
        {
            get
            {
                return _WebBrowser1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _WebBrowser1 = value;
            }
        }

        private System.Windows.Forms.ToolStrip _ToolStrip1;

        internal virtual System.Windows.Forms.ToolStrip ToolStrip1
        {
            get
            {
                return _ToolStrip1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStrip1 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton1;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton1
        {
            get
            {
                return _ToolStripButton1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton1_Click;
                if (_ToolStripButton1 != null)
                {
                    _ToolStripButton1.Click -= eventHandler;
                }

                _ToolStripButton1 = value;
                if (_ToolStripButton1 != null)
                {
                    _ToolStripButton1.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton2;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton2
        {
            get
            {
                return _ToolStripButton2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton2_Click;
                if (_ToolStripButton2 != null)
                {
                    _ToolStripButton2.Click -= eventHandler;
                }

                _ToolStripButton2 = value;
                if (_ToolStripButton2 != null)
                {
                    _ToolStripButton2.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton3;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton3
        {
            get
            {
                return _ToolStripButton3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton3_Click;
                if (_ToolStripButton3 != null)
                {
                    _ToolStripButton3.Click -= eventHandler;
                }

                _ToolStripButton3 = value;
                if (_ToolStripButton3 != null)
                {
                    _ToolStripButton3.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton4;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton4
        {
            get
            {
                return _ToolStripButton4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton4_Click;
                if (_ToolStripButton4 != null)
                {
                    _ToolStripButton4.Click -= eventHandler;
                }

                _ToolStripButton4 = value;
                if (_ToolStripButton4 != null)
                {
                    _ToolStripButton4.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton5;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton5
        {
            get
            {
                return _ToolStripButton5;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton5_Click;
                if (_ToolStripButton5 != null)
                {
                    _ToolStripButton5.Click -= eventHandler;
                }

                _ToolStripButton5 = value;
                if (_ToolStripButton5 != null)
                {
                    _ToolStripButton5.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStrip _ToolStrip2;

        internal virtual System.Windows.Forms.ToolStrip ToolStrip2
        {
            get
            {
                return _ToolStrip2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStrip2 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton6;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton6
        {
            get
            {
                return _ToolStripButton6;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton6_Click;
                if (_ToolStripButton6 != null)
                {
                    _ToolStripButton6.Click -= eventHandler;
                }

                _ToolStripButton6 = value;
                if (_ToolStripButton6 != null)
                {
                    _ToolStripButton6.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton7;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton7
        {
            get
            {
                return _ToolStripButton7;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton7_Click;
                if (_ToolStripButton7 != null)
                {
                    _ToolStripButton7.Click -= eventHandler;
                }

                _ToolStripButton7 = value;
                if (_ToolStripButton7 != null)
                {
                    _ToolStripButton7.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator1;

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator1
        {
            get
            {
                return _ToolStripSeparator1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator1 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton8;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton8
        {
            get
            {
                return _ToolStripButton8;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton8_Click;
                if (_ToolStripButton8 != null)
                {
                    _ToolStripButton8.Click -= eventHandler;
                }

                _ToolStripButton8 = value;
                if (_ToolStripButton8 != null)
                {
                    _ToolStripButton8.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton9;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton9
        {
            get
            {
                return _ToolStripButton9;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton9_Click;
                if (_ToolStripButton9 != null)
                {
                    _ToolStripButton9.Click -= eventHandler;
                }

                _ToolStripButton9 = value;
                if (_ToolStripButton9 != null)
                {
                    _ToolStripButton9.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator2;

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator2
        {
            get
            {
                return _ToolStripSeparator2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator2 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton10;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton10
        {
            get
            {
                return _ToolStripButton10;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton10_Click;
                if (_ToolStripButton10 != null)
                {
                    _ToolStripButton10.Click -= eventHandler;
                }

                _ToolStripButton10 = value;
                if (_ToolStripButton10 != null)
                {
                    _ToolStripButton10.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator3;

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator3
        {
            get
            {
                return _ToolStripSeparator3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator3 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton11;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton11
        {
            get
            {
                return _ToolStripButton11;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton11_Click;
                if (_ToolStripButton11 != null)
                {
                    _ToolStripButton11.Click -= eventHandler;
                }

                _ToolStripButton11 = value;
                if (_ToolStripButton11 != null)
                {
                    _ToolStripButton11.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton12;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton12
        {
            get
            {
                return _ToolStripButton12;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton12_Click;
                if (_ToolStripButton12 != null)
                {
                    _ToolStripButton12.Click -= eventHandler;
                }

                _ToolStripButton12 = value;
                if (_ToolStripButton12 != null)
                {
                    _ToolStripButton12.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.Button _Button3;

        internal virtual System.Windows.Forms.Button Button3
        {
            get
            {
                return _Button3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Button3_Click;
                if (_Button3 != null)
                {
                    _Button3.Click -= eventHandler;
                }

                _Button3 = value;
                if (_Button3 != null)
                {
                    _Button3.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton13;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton13
        {
            get
            {
                return _ToolStripButton13;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton13_Click;
                if (_ToolStripButton13 != null)
                {
                    _ToolStripButton13.Click -= eventHandler;
                }

                _ToolStripButton13 = value;
                if (_ToolStripButton13 != null)
                {
                    _ToolStripButton13.Click += eventHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _ToolStripButton15;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton15
        {
            get
            {
                return _ToolStripButton15;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = ToolStripButton15_Click;
                if (_ToolStripButton15 != null)
                {
                    _ToolStripButton15.Click -= eventHandler;
                }

                _ToolStripButton15 = value;
                if (_ToolStripButton15 != null)
                {
                    _ToolStripButton15.Click += eventHandler;
                }
            }
        }
    }
}
