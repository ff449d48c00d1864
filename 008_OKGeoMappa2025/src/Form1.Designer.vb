<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListaLayer = New System.Windows.Forms.ListBox()
        Me.ListaEntita = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ListaElle = New System.Windows.Forms.ListBox()
        Me.ListaCase = New System.Windows.Forms.ListBox()
        Me.Misurate = New System.Windows.Forms.ListBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistraLibreriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraOKBackGeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvvisoNuoveTAFMisurateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcoliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattoAutoallestitoDaDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RisorseWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSPaintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordPadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloccoNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalcolatriceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CADXXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartellaOKGeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.QualitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualitàOrdineNumericoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuoteMedieComuniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.IOPreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalizzaPregeoCONFIGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternalVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecuperaComuniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifereLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeoPortaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifareLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScadeIlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistratiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraVersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INostriVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeNostraGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox1
        '
        Me.ListBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 18
        Me.ListBox1.Location = New System.Drawing.Point(1090, 30)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(239, 382)
        Me.ListBox1.TabIndex = 13
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 14
        Me.ListBox2.Location = New System.Drawing.Point(803, 40)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(191, 466)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 15
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 14
        Me.ListBox3.Location = New System.Drawing.Point(758, 39)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(236, 466)
        Me.ListBox3.TabIndex = 16
        Me.ListBox3.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 14
        Me.ListBox4.Location = New System.Drawing.Point(780, 124)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(113, 74)
        Me.ListBox4.TabIndex = 17
        Me.ListBox4.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator14, Me.ToolStripButton6, Me.ToolStripSeparator1, Me.ToolStripSeparator16, Me.ToolStripButton3, Me.ToolStripSeparator23, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripSeparator15, Me.ToolStripButton7, Me.ToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 485)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(553, 28)
        Me.ToolStrip2.TabIndex = 18
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton5.Text = "Nel Web"
        Me.ToolStripButton5.ToolTipText = "OK_GeoMappa nel WEB"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton6.ToolTipText = "Fa il Backup di ARCH2.DB e Attiva Pregeo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 25)
        Me.ToolStripButton3.Text = "Chiudi"
        Me.ToolStripButton3.ToolTipText = "Chiude OK_GeoMappa"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Scatta una Foto"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton9.Text = "Contributo sviluppo"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton7.Text = "ToolStripButton7"
        Me.ToolStripButton7.ToolTipText = "Gruppo OK_GeoMappa su Telegram"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(117, 25)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(661, 348)
        Me.TextBox1.MaxLength = 32
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(179, 20)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(661, 317)
        Me.TextBox2.MaxLength = 32
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(179, 20)
        Me.TextBox2.TabIndex = 21
        Me.TextBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(661, 229)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(661, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 19)
        Me.Label4.TabIndex = 29
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(758, 410)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 19)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "X"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'Button3
        '
        Me.Button3.AllowDrop = True
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(6, 158)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(266, 30)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "ELAB2DXF"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(661, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 19)
        Me.Label1.TabIndex = 40
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(661, 379)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 19)
        Me.Label2.TabIndex = 41
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.Location = New System.Drawing.Point(576, 241)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(568, 56)
        Me.ListBox6.TabIndex = 48
        Me.ListBox6.Visible = False
        '
        'ListaLayer
        '
        Me.ListaLayer.FormattingEnabled = True
        Me.ListaLayer.Location = New System.Drawing.Point(686, 143)
        Me.ListaLayer.Name = "ListaLayer"
        Me.ListaLayer.Size = New System.Drawing.Size(88, 56)
        Me.ListaLayer.TabIndex = 49
        Me.ListaLayer.Visible = False
        '
        'ListaEntita
        '
        Me.ListaEntita.FormattingEnabled = True
        Me.ListaEntita.Location = New System.Drawing.Point(886, 352)
        Me.ListaEntita.Name = "ListaEntita"
        Me.ListaEntita.Size = New System.Drawing.Size(92, 69)
        Me.ListaEntita.TabIndex = 50
        Me.ListaEntita.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Bauhaus 93", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(107, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(348, 54)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "OK_GeoMappa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(281, 369)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(266, 30)
        Me.Button5.TabIndex = 52
        Me.Button5.Text = "AutoTipologie"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(281, 299)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(266, 30)
        Me.Button7.TabIndex = 54
        Me.Button7.Text = "GeoVisualizza"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'ListaElle
        '
        Me.ListaElle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListaElle.FormattingEnabled = True
        Me.ListaElle.ItemHeight = 14
        Me.ListaElle.Location = New System.Drawing.Point(576, 49)
        Me.ListaElle.Name = "ListaElle"
        Me.ListaElle.Size = New System.Drawing.Size(568, 186)
        Me.ListaElle.TabIndex = 55
        Me.ListaElle.Visible = False
        '
        'ListaCase
        '
        Me.ListaCase.FormattingEnabled = True
        Me.ListaCase.Location = New System.Drawing.Point(773, 609)
        Me.ListaCase.Name = "ListaCase"
        Me.ListaCase.Size = New System.Drawing.Size(647, 82)
        Me.ListaCase.TabIndex = 56
        '
        'Misurate
        '
        Me.Misurate.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Misurate.FormattingEnabled = True
        Me.Misurate.ItemHeight = 14
        Me.Misurate.Location = New System.Drawing.Point(860, 229)
        Me.Misurate.Name = "Misurate"
        Me.Misurate.Size = New System.Drawing.Size(118, 116)
        Me.Misurate.Sorted = True
        Me.Misurate.TabIndex = 57
        Me.Misurate.Visible = False
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(6, 194)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(266, 64)
        Me.Button9.TabIndex = 59
        Me.Button9.Text = "A.S.E.D.M. Archivio Storico Estratti Di Mappa"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.No
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(511, 39)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 21)
        Me.PictureBox5.TabIndex = 60
        Me.PictureBox5.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.RisorseWindowsToolStripMenuItem, Me.ToolStripMenuItem4, Me.CartellaOKGeoToolStripMenuItem, Me.RifereLoginToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(553, 25)
        Me.MenuStrip1.TabIndex = 61
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistraLibreriaToolStripMenuItem, Me.ConfiguraOKBackGeoToolStripMenuItem, Me.AvvisoNuoveTAFMisurateToolStripMenuItem1, Me.CalcoliToolStripMenuItem, Me.ArchivioDocumentiToolStripMenuItem, Me.EstrattoAutoallestitoDaDXFToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(88, 21)
        Me.ToolStripMenuItem1.Text = "GeoRisorse"
        Me.ToolStripMenuItem1.ToolTipText = "Tutti i Comandi OK_GeoMappa"
        '
        'RegistraLibreriaToolStripMenuItem
        '
        Me.RegistraLibreriaToolStripMenuItem.Image = CType(resources.GetObject("RegistraLibreriaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RegistraLibreriaToolStripMenuItem.Name = "RegistraLibreriaToolStripMenuItem"
        Me.RegistraLibreriaToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.RegistraLibreriaToolStripMenuItem.Text = "Configura OK_GeoMappa"
        Me.RegistraLibreriaToolStripMenuItem.ToolTipText = "Configura OK_GeoMappa e Configurazione del PC."
        '
        'ConfiguraOKBackGeoToolStripMenuItem
        '
        Me.ConfiguraOKBackGeoToolStripMenuItem.Image = CType(resources.GetObject("ConfiguraOKBackGeoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfiguraOKBackGeoToolStripMenuItem.Name = "ConfiguraOKBackGeoToolStripMenuItem"
        Me.ConfiguraOKBackGeoToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ConfiguraOKBackGeoToolStripMenuItem.Text = "Configura OK_BackGeo"
        Me.ConfiguraOKBackGeoToolStripMenuItem.ToolTipText = "Configura OK_BackGeo"
        '
        'AvvisoNuoveTAFMisurateToolStripMenuItem1
        '
        Me.AvvisoNuoveTAFMisurateToolStripMenuItem1.Name = "AvvisoNuoveTAFMisurateToolStripMenuItem1"
        Me.AvvisoNuoveTAFMisurateToolStripMenuItem1.Size = New System.Drawing.Size(257, 22)
        Me.AvvisoNuoveTAFMisurateToolStripMenuItem1.Text = "Avviso Nuove TAF/Misurate"
        '
        'CalcoliToolStripMenuItem
        '
        Me.CalcoliToolStripMenuItem.Name = "CalcoliToolStripMenuItem"
        Me.CalcoliToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.CalcoliToolStripMenuItem.Text = "Calcoli"
        Me.CalcoliToolStripMenuItem.ToolTipText = "Calcoli vari"
        '
        'ArchivioDocumentiToolStripMenuItem
        '
        Me.ArchivioDocumentiToolStripMenuItem.Name = "ArchivioDocumentiToolStripMenuItem"
        Me.ArchivioDocumentiToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ArchivioDocumentiToolStripMenuItem.Text = "Archivio Documenti"
        Me.ArchivioDocumentiToolStripMenuItem.ToolTipText = "Archivio Documenti"
        '
        'EstrattoAutoallestitoDaDXFToolStripMenuItem
        '
        Me.EstrattoAutoallestitoDaDXFToolStripMenuItem.Name = "EstrattoAutoallestitoDaDXFToolStripMenuItem"
        Me.EstrattoAutoallestitoDaDXFToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.EstrattoAutoallestitoDaDXFToolStripMenuItem.Text = "Estratto Autoallestito da DXF"
        Me.EstrattoAutoallestitoDaDXFToolStripMenuItem.ToolTipText = "Ottiene un Estratto AutoAllestito da un file DXF"
        '
        'RisorseWindowsToolStripMenuItem
        '
        Me.RisorseWindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MSPaintToolStripMenuItem, Me.WordPadToolStripMenuItem, Me.BloccoNoteToolStripMenuItem, Me.ToolStripSeparator7, Me.CalcolatriceToolStripMenuItem, Me.ToolStripSeparator6, Me.ExcelToolStripMenuItem, Me.WordToolStripMenuItem, Me.CADXXToolStripMenuItem, Me.DocumentiToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.RisorseWindowsToolStripMenuItem.Name = "RisorseWindowsToolStripMenuItem"
        Me.RisorseWindowsToolStripMenuItem.Size = New System.Drawing.Size(77, 21)
        Me.RisorseWindowsToolStripMenuItem.Text = "Windows"
        Me.RisorseWindowsToolStripMenuItem.ToolTipText = "Varie Risorse Windows"
        '
        'MSPaintToolStripMenuItem
        '
        Me.MSPaintToolStripMenuItem.Image = CType(resources.GetObject("MSPaintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MSPaintToolStripMenuItem.Name = "MSPaintToolStripMenuItem"
        Me.MSPaintToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.MSPaintToolStripMenuItem.Text = "MSPaint"
        Me.MSPaintToolStripMenuItem.ToolTipText = "Apre MSPaint  su una nuova Immagine"
        '
        'WordPadToolStripMenuItem
        '
        Me.WordPadToolStripMenuItem.Image = CType(resources.GetObject("WordPadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WordPadToolStripMenuItem.Name = "WordPadToolStripMenuItem"
        Me.WordPadToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.WordPadToolStripMenuItem.Text = "WRITE"
        Me.WordPadToolStripMenuItem.ToolTipText = "Apre l'Editor di Testo WRITE su un foglio vuoto"
        '
        'BloccoNoteToolStripMenuItem
        '
        Me.BloccoNoteToolStripMenuItem.Image = CType(resources.GetObject("BloccoNoteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BloccoNoteToolStripMenuItem.Name = "BloccoNoteToolStripMenuItem"
        Me.BloccoNoteToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.BloccoNoteToolStripMenuItem.Text = "Blocco Note"
        Me.BloccoNoteToolStripMenuItem.ToolTipText = "Apre Notepad su un foglio vuoto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(302, 6)
        '
        'CalcolatriceToolStripMenuItem
        '
        Me.CalcolatriceToolStripMenuItem.Image = CType(resources.GetObject("CalcolatriceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalcolatriceToolStripMenuItem.Name = "CalcolatriceToolStripMenuItem"
        Me.CalcolatriceToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CalcolatriceToolStripMenuItem.Text = "Calcolatrice"
        Me.CalcolatriceToolStripMenuItem.ToolTipText = "Apre la Calcolatrice di Windows"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(302, 6)
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Image = CType(resources.GetObject("ExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ExcelToolStripMenuItem.Text = "Excel"
        Me.ExcelToolStripMenuItem.ToolTipText = "Attiva Excel se presente nel PC"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Image = CType(resources.GetObject("WordToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.WordToolStripMenuItem.Text = "Word"
        Me.WordToolStripMenuItem.ToolTipText = "Apre Word se presente nel PC"
        '
        'CADXXToolStripMenuItem
        '
        Me.CADXXToolStripMenuItem.Image = CType(resources.GetObject("CADXXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CADXXToolStripMenuItem.Name = "CADXXToolStripMenuItem"
        Me.CADXXToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CADXXToolStripMenuItem.Text = "CADXX - Configurazione Topografica"
        Me.CADXXToolStripMenuItem.ToolTipText = "Apre un disegno Vuoto in Metri, Gradi Centesimali in senso Orario orientato a Nor" &
    "d."
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Image = CType(resources.GetObject("DocumentiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DocumentiToolStripMenuItem.Text = "Cartella Documenti Win"
        Me.DocumentiToolStripMenuItem.ToolTipText = "Apre la cartella Documenti di Windows"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(305, 22)
        Me.ToolStripMenuItem7.Text = "Cartella Download Win"
        Me.ToolStripMenuItem7.ToolTipText = "Apre la Cartella DownLoad del PC"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(100, 21)
        Me.ToolStripMenuItem4.Text = "TeamGeoCad"
        '
        'CartellaOKGeoToolStripMenuItem
        '
        Me.CartellaOKGeoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.QualitàToolStripMenuItem, Me.QualitàOrdineNumericoToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.QuoteMedieComuniToolStripMenuItem, Me.ToolStripSeparator13, Me.IOPreToolStripMenuItem, Me.NormalizzaPregeoCONFIGToolStripMenuItem, Me.InternalVersionToolStripMenuItem, Me.RecuperaComuniToolStripMenuItem, Me.DownloadPregeoToolStripMenuItem})
        Me.CartellaOKGeoToolStripMenuItem.Name = "CartellaOKGeoToolStripMenuItem"
        Me.CartellaOKGeoToolStripMenuItem.Size = New System.Drawing.Size(63, 21)
        Me.CartellaOKGeoToolStripMenuItem.Text = "Pregeo"
        Me.CartellaOKGeoToolStripMenuItem.ToolTipText = "Cartelle Pregeo - Varie"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem2.Text = "Configura Tecnico in Pregeo"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem5.Text = "Archivia A.S.E.D.M."
        Me.ToolStripMenuItem5.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(279, 6)
        '
        'QualitàToolStripMenuItem
        '
        Me.QualitàToolStripMenuItem.Name = "QualitàToolStripMenuItem"
        Me.QualitàToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QualitàToolStripMenuItem.Text = "Qualità ordine Alfabetico"
        Me.QualitàToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine Alfabetico"
        '
        'QualitàOrdineNumericoToolStripMenuItem
        '
        Me.QualitàOrdineNumericoToolStripMenuItem.Name = "QualitàOrdineNumericoToolStripMenuItem"
        Me.QualitàOrdineNumericoToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QualitàOrdineNumericoToolStripMenuItem.Text = "Qualità ordine Numerico"
        Me.QualitàOrdineNumericoToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine di Codice Numerico"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem6.Text = "Comuni Pregeo"
        Me.ToolStripMenuItem6.ToolTipText = "Mostra l'Elenco dei Comuni presenti in Pregeo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem8.Text = "Quota Media Estesa"
        Me.ToolStripMenuItem8.ToolTipText = "Mostra le quote medie dei comuni Italiani in formato esteso."
        '
        'QuoteMedieComuniToolStripMenuItem
        '
        Me.QuoteMedieComuniToolStripMenuItem.Name = "QuoteMedieComuniToolStripMenuItem"
        Me.QuoteMedieComuniToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QuoteMedieComuniToolStripMenuItem.Text = "Quote Medie Comuni"
        Me.QuoteMedieComuniToolStripMenuItem.ToolTipText = "Quote Medie dei Palazzi Comunali dei Comuni Italiani"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(279, 6)
        '
        'IOPreToolStripMenuItem
        '
        Me.IOPreToolStripMenuItem.Image = CType(resources.GetObject("IOPreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IOPreToolStripMenuItem.Name = "IOPreToolStripMenuItem"
        Me.IOPreToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.IOPreToolStripMenuItem.Text = "IOPre - Archivio Pregeo Arch2.DB"
        Me.IOPreToolStripMenuItem.ToolTipText = "Accesso diretto all'Archivio di Pregeo"
        '
        'NormalizzaPregeoCONFIGToolStripMenuItem
        '
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Name = "NormalizzaPregeoCONFIGToolStripMenuItem"
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Text = "Normalizza Pregeo.CONFIG"
        '
        'InternalVersionToolStripMenuItem
        '
        Me.InternalVersionToolStripMenuItem.Name = "InternalVersionToolStripMenuItem"
        Me.InternalVersionToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.InternalVersionToolStripMenuItem.Text = "Internal Version"
        '
        'RecuperaComuniToolStripMenuItem
        '
        Me.RecuperaComuniToolStripMenuItem.Name = "RecuperaComuniToolStripMenuItem"
        Me.RecuperaComuniToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.RecuperaComuniToolStripMenuItem.Text = "Recupera Comuni"
        Me.RecuperaComuniToolStripMenuItem.Visible = False
        '
        'DownloadPregeoToolStripMenuItem
        '
        Me.DownloadPregeoToolStripMenuItem.Name = "DownloadPregeoToolStripMenuItem"
        Me.DownloadPregeoToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.DownloadPregeoToolStripMenuItem.Text = "Download Pregeo"
        '
        'RifereLoginToolStripMenuItem
        '
        Me.RifereLoginToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeoPortaleToolStripMenuItem, Me.RifareLoginToolStripMenuItem, Me.ScadeIlToolStripMenuItem, Me.VersioneToolStripMenuItem, Me.RegistratiToolStripMenuItem, Me.MostraVersioneToolStripMenuItem, Me.INostriVideoToolStripMenuItem, Me.LeNostraGuideToolStripMenuItem})
        Me.RifereLoginToolStripMenuItem.Name = "RifereLoginToolStripMenuItem"
        Me.RifereLoginToolStripMenuItem.Size = New System.Drawing.Size(45, 21)
        Me.RifereLoginToolStripMenuItem.Text = "Info"
        Me.RifereLoginToolStripMenuItem.ToolTipText = "Varie Generali"
        '
        'GeoPortaleToolStripMenuItem
        '
        Me.GeoPortaleToolStripMenuItem.Name = "GeoPortaleToolStripMenuItem"
        Me.GeoPortaleToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.GeoPortaleToolStripMenuItem.Text = "GeoPortale Cartografico"
        '
        'RifareLoginToolStripMenuItem
        '
        Me.RifareLoginToolStripMenuItem.Image = CType(resources.GetObject("RifareLoginToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RifareLoginToolStripMenuItem.Name = "RifareLoginToolStripMenuItem"
        Me.RifareLoginToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RifareLoginToolStripMenuItem.Text = "Rifare Login"
        '
        'ScadeIlToolStripMenuItem
        '
        Me.ScadeIlToolStripMenuItem.Name = "ScadeIlToolStripMenuItem"
        Me.ScadeIlToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ScadeIlToolStripMenuItem.Text = "Scade tra :"
        '
        'VersioneToolStripMenuItem
        '
        Me.VersioneToolStripMenuItem.Name = "VersioneToolStripMenuItem"
        Me.VersioneToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.VersioneToolStripMenuItem.Text = "Aggiornamenti?"
        '
        'RegistratiToolStripMenuItem
        '
        Me.RegistratiToolStripMenuItem.Name = "RegistratiToolStripMenuItem"
        Me.RegistratiToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RegistratiToolStripMenuItem.Text = "Registrati"
        '
        'MostraVersioneToolStripMenuItem
        '
        Me.MostraVersioneToolStripMenuItem.Name = "MostraVersioneToolStripMenuItem"
        Me.MostraVersioneToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.MostraVersioneToolStripMenuItem.Text = "Mostra Versione"
        '
        'INostriVideoToolStripMenuItem
        '
        Me.INostriVideoToolStripMenuItem.Name = "INostriVideoToolStripMenuItem"
        Me.INostriVideoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.INostriVideoToolStripMenuItem.Text = "I nostri video"
        '
        'LeNostraGuideToolStripMenuItem
        '
        Me.LeNostraGuideToolStripMenuItem.Name = "LeNostraGuideToolStripMenuItem"
        Me.LeNostraGuideToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.LeNostraGuideToolStripMenuItem.Text = "Le nostre guide"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(281, 119)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(266, 30)
        Me.Button10.TabIndex = 62
        Me.Button10.Text = "OmniaDocfa"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(6, 406)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(266, 30)
        Me.Button13.TabIndex = 66
        Me.Button13.Text = "Trova Misurate"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(281, 333)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(266, 30)
        Me.Button15.TabIndex = 68
        Me.Button15.Text = "Gestione Immagini"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button26.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(281, 406)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(266, 30)
        Me.Button26.TabIndex = 79
        Me.Button26.Text = "OmniaGeo"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button28.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button28.Location = New System.Drawing.Point(281, 442)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(266, 30)
        Me.Button28.TabIndex = 81
        Me.Button28.Text = "Scarico Taf - Misurate"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button30.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button30.Location = New System.Drawing.Point(6, 442)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(266, 30)
        Me.Button30.TabIndex = 83
        Me.Button30.Text = "Estratto+TAF+Misurate>DXF"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button32.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button32.Location = New System.Drawing.Point(6, 369)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(266, 30)
        Me.Button32.TabIndex = 88
        Me.Button32.Text = "Scarico Monografie"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(629, 149)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(42, 50)
        Me.PictureBox1.TabIndex = 89
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Cyan
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(6, 333)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(266, 30)
        Me.Button12.TabIndex = 90
        Me.Button12.Text = "Gestione Libretti delle Misure"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.Yellow
        Me.Button41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button41.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button41.Location = New System.Drawing.Point(6, 263)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(266, 30)
        Me.Button41.TabIndex = 102
        Me.Button41.Text = "Gestione Estratti"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button43.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Location = New System.Drawing.Point(6, 299)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(266, 30)
        Me.Button43.TabIndex = 104
        Me.Button43.Text = "Pregeo Backup"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button46.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.Location = New System.Drawing.Point(281, 157)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(266, 30)
        Me.Button46.TabIndex = 108
        Me.Button46.Text = "Docfa Backup"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button48.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.Location = New System.Drawing.Point(281, 194)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(266, 30)
        Me.Button48.TabIndex = 106
        Me.Button48.Text = "Scarico Archivi Provinciali"
        Me.Button48.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 33)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 109
        Me.PictureBox2.TabStop = False
        '
        'Button14
        '
        Me.Button14.AllowDrop = True
        Me.Button14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(281, 83)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(266, 30)
        Me.Button14.TabIndex = 110
        Me.Button14.Text = "Planimetrie2DXF"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.AllowDrop = True
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button16.Location = New System.Drawing.Point(6, 119)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(266, 30)
        Me.Button16.TabIndex = 111
        Me.Button16.Text = "Estratti2DXF"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.AllowDrop = True
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(6, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(266, 30)
        Me.Button1.TabIndex = 113
        Me.Button1.Text = "Da CXF a DXF - Wegis EMP"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(281, 229)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(266, 30)
        Me.Button2.TabIndex = 114
        Me.Button2.Text = "C.E.S. Calcolo Elenco Subalterni"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(281, 263)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(266, 30)
        Me.Button4.TabIndex = 115
        Me.Button4.Text = "Calcolo Vani Catastali da DXF"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(553, 513)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button46)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Misurate)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.ListaCase)
        Me.Controls.Add(Me.ListaElle)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.ListaEntita)
        Me.Controls.Add(Me.ListaLayer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OK_GeoMappa - Gestione Mappe - Pregeo - Docfa - Utility Varie"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents ListaLayer As ListBox
    Friend WithEvents ListaEntita As ListBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents ListaElle As ListBox
    Friend WithEvents ListaCase As ListBox
    Friend WithEvents Misurate As ListBox
    Friend WithEvents Button9 As Button
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents Button10 As Button
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Button13 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents RisorseWindowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MSPaintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordPadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloccoNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents CalcolatriceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents CADXXToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button32 As Button
    Friend WithEvents CartellaOKGeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàOrdineNumericoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QuoteMedieComuniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DocumentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RegistraLibreriaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents IOPreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ConfiguraOKBackGeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents Button12 As Button
    Friend WithEvents RifereLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RifareLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeoPortaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button41 As Button
    Friend WithEvents Button43 As Button
    Friend WithEvents Button46 As Button
    Friend WithEvents Button48 As Button
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents AvvisoNuoveTAFMisurateToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NormalizzaPregeoCONFIGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InternalVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button14 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents CalcoliToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArchivioDocumentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ScadeIlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RecuperaComuniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents RegistratiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents MostraVersioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadPregeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EstrattoAutoallestitoDaDXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents INostriVideoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeNostraGuideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button2 As Button
    Friend WithEvents Button4 As Button
End Class
