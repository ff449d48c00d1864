Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DistanzaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoDistanzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateDaUnPFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PuntoToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoMedioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoAllineatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoSquadroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton35 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton38 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton39 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton40 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton41 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton42 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaCopiaInFileDioptraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NEQDCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ENQDCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaDaListaThoposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVDiThoposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PuntiViciniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParticelleAdiacentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificaStrutturaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelaScongelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchermoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficaRasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaCorniceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiberoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SquadroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoAllineatoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoDistanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SingoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DalAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PiedeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifareGeorefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeoreferenziaTutteLeMappeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaCartiglioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASEDMGraphicsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandiDaTastieraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico8SpostaSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico2spostaGiùToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico4spostaSinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico6spostaDestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Numerico5zoomTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TastozoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TastozoomMenoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ESCInterrmompeIlComandoAttivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentraSuPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VettorizzaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaContornoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnullaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalvaModificheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterrompiComandoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.RightToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 14
        Me.ListBox2.Location = New System.Drawing.Point(736, 135)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(318, 186)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 7
        Me.ListBox2.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(403, 5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(317, 316)
        Me.ListBox1.TabIndex = 9
        Me.ListBox1.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(53, 379)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox5.TabIndex = 10
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1073, 459)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.RightToolStripPanel
        '
        Me.ToolStripContainer1.RightToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripContainer1.RightToolStripPanel.Controls.Add(Me.ToolStrip5)
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1222, 554)
        Me.ToolStripContainer1.TabIndex = 11
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.MinimumSize = New System.Drawing.Size(0, 73)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip3)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1222, 22)
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(589, 228)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 33)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Attendere. Prego ..."
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(239, 201)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1073, 459)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip5.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton32, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.ToolStripButton35, Me.ToolStripButton36, Me.ToolStripButton37, Me.ToolStripButton38, Me.ToolStripButton39, Me.ToolStripButton40, Me.ToolStripButton41, Me.ToolStripButton42, Me.ToolStripButton22})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(149, 246)
        Me.ToolStrip5.TabIndex = 1
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton32.Image = CType(resources.GetObject("ToolStripButton32.Image"), System.Drawing.Image)
        Me.ToolStripButton32.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripButton32.Text = "Aggiungimi al Desktop"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DistanzaToolStripMenuItem1, Me.ElencoDistanzeToolStripMenuItem, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.AreeToolStripMenuItem1, Me.MisurateDaUnPFToolStripMenuItem, Me.PuntoToolStripMenuItem2, Me.ElencoPuntiToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripDropDownButton2.Text = "Info"
        '
        'DistanzaToolStripMenuItem1
        '
        Me.DistanzaToolStripMenuItem1.Image = CType(resources.GetObject("DistanzaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DistanzaToolStripMenuItem1.Name = "DistanzaToolStripMenuItem1"
        Me.DistanzaToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.DistanzaToolStripMenuItem1.Tag = "Infodistanza"
        Me.DistanzaToolStripMenuItem1.Text = "Distanza"
        Me.DistanzaToolStripMenuItem1.ToolTipText = "Misura Distanza tra 2 Punti"
        '
        'ElencoDistanzeToolStripMenuItem
        '
        Me.ElencoDistanzeToolStripMenuItem.Image = CType(resources.GetObject("ElencoDistanzeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ElencoDistanzeToolStripMenuItem.Name = "ElencoDistanzeToolStripMenuItem"
        Me.ElencoDistanzeToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ElencoDistanzeToolStripMenuItem.Text = "Lista Distanze"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = CType(resources.GetObject("ToolStripMenuItem24.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem24.Text = "AREA"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = CType(resources.GetObject("ToolStripMenuItem25.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem25.Text = "Aree Grafiche SG"
        '
        'AreeToolStripMenuItem1
        '
        Me.AreeToolStripMenuItem1.Image = CType(resources.GetObject("AreeToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AreeToolStripMenuItem1.Name = "AreeToolStripMenuItem1"
        Me.AreeToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.AreeToolStripMenuItem1.Text = "Aree Particelle SN/SR"
        '
        'MisurateDaUnPFToolStripMenuItem
        '
        Me.MisurateDaUnPFToolStripMenuItem.Image = CType(resources.GetObject("MisurateDaUnPFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MisurateDaUnPFToolStripMenuItem.Name = "MisurateDaUnPFToolStripMenuItem"
        Me.MisurateDaUnPFToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.MisurateDaUnPFToolStripMenuItem.Text = "Misurate da un PF"
        Me.MisurateDaUnPFToolStripMenuItem.Visible = False
        '
        'PuntoToolStripMenuItem2
        '
        Me.PuntoToolStripMenuItem2.Image = CType(resources.GetObject("PuntoToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.PuntoToolStripMenuItem2.Name = "PuntoToolStripMenuItem2"
        Me.PuntoToolStripMenuItem2.Size = New System.Drawing.Size(184, 22)
        Me.PuntoToolStripMenuItem2.Tag = "Infopunto"
        Me.PuntoToolStripMenuItem2.Text = "Punto"
        '
        'ElencoPuntiToolStripMenuItem
        '
        Me.ElencoPuntiToolStripMenuItem.Image = CType(resources.GetObject("ElencoPuntiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ElencoPuntiToolStripMenuItem.Name = "ElencoPuntiToolStripMenuItem"
        Me.ElencoPuntiToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ElencoPuntiToolStripMenuItem.Tag = "elencopunti"
        Me.ElencoPuntiToolStripMenuItem.Text = "Elenco Punti"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PuntoToolStripMenuItem3, Me.PuntoMedioToolStripMenuItem, Me.PuntoAllineatoToolStripMenuItem, Me.PuntoSquadroToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripDropDownButton3.Text = "Disegna"
        Me.ToolStripDropDownButton3.Visible = False
        '
        'PuntoToolStripMenuItem3
        '
        Me.PuntoToolStripMenuItem3.Image = CType(resources.GetObject("PuntoToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.PuntoToolStripMenuItem3.Name = "PuntoToolStripMenuItem3"
        Me.PuntoToolStripMenuItem3.Size = New System.Drawing.Size(156, 22)
        Me.PuntoToolStripMenuItem3.Tag = "Disegnapuntotop"
        Me.PuntoToolStripMenuItem3.Text = "Punto"
        '
        'PuntoMedioToolStripMenuItem
        '
        Me.PuntoMedioToolStripMenuItem.Name = "PuntoMedioToolStripMenuItem"
        Me.PuntoMedioToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoMedioToolStripMenuItem.Tag = "PuntoMedio"
        Me.PuntoMedioToolStripMenuItem.Text = "Punto Medio"
        '
        'PuntoAllineatoToolStripMenuItem
        '
        Me.PuntoAllineatoToolStripMenuItem.Name = "PuntoAllineatoToolStripMenuItem"
        Me.PuntoAllineatoToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoAllineatoToolStripMenuItem.Tag = "Puntoallineato"
        Me.PuntoAllineatoToolStripMenuItem.Text = "Punto Allineato"
        '
        'PuntoSquadroToolStripMenuItem
        '
        Me.PuntoSquadroToolStripMenuItem.Name = "PuntoSquadroToolStripMenuItem"
        Me.PuntoSquadroToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PuntoSquadroToolStripMenuItem.Tag = "puntosquadro"
        Me.PuntoSquadroToolStripMenuItem.Text = "Punto Squadro"
        '
        'ToolStripButton35
        '
        Me.ToolStripButton35.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton35.Image = CType(resources.GetObject("ToolStripButton35.Image"), System.Drawing.Image)
        Me.ToolStripButton35.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton35.Name = "ToolStripButton35"
        Me.ToolStripButton35.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton35.Tag = "PuntiSiNo"
        Me.ToolStripButton35.Text = "Punti S/N"
        Me.ToolStripButton35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton35.ToolTipText = "Punti SI/NO"
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton36.Image = CType(resources.GetObject("ToolStripButton36.Image"), System.Drawing.Image)
        Me.ToolStripButton36.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton36.Tag = "MAPPASINO"
        Me.ToolStripButton36.Text = "Mappa PNG S/N"
        Me.ToolStripButton36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton36.ToolTipText = "Mappa SI/NO"
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton37.Image = CType(resources.GetObject("ToolStripButton37.Image"), System.Drawing.Image)
        Me.ToolStripButton37.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton37.Tag = "ESTRATTOSINO"
        Me.ToolStripButton37.Text = "Estratto EMP S/N"
        Me.ToolStripButton37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton37.ToolTipText = "Estratto SI/NO"
        '
        'ToolStripButton38
        '
        Me.ToolStripButton38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton38.Image = CType(resources.GetObject("ToolStripButton38.Image"), System.Drawing.Image)
        Me.ToolStripButton38.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton38.Name = "ToolStripButton38"
        Me.ToolStripButton38.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton38.Tag = "Misuratesino"
        Me.ToolStripButton38.Text = "Misurate S/N"
        Me.ToolStripButton38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton38.ToolTipText = "Misurate SI/NO"
        '
        'ToolStripButton39
        '
        Me.ToolStripButton39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton39.Image = CType(resources.GetObject("ToolStripButton39.Image"), System.Drawing.Image)
        Me.ToolStripButton39.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton39.Name = "ToolStripButton39"
        Me.ToolStripButton39.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton39.Tag = "propostasino"
        Me.ToolStripButton39.Text = "Proposta S/N"
        Me.ToolStripButton39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton39.ToolTipText = "Proposta SI/NO"
        '
        'ToolStripButton40
        '
        Me.ToolStripButton40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton40.Image = CType(resources.GetObject("ToolStripButton40.Image"), System.Drawing.Image)
        Me.ToolStripButton40.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton40.Name = "ToolStripButton40"
        Me.ToolStripButton40.Size = New System.Drawing.Size(147, 17)
        Me.ToolStripButton40.Tag = "MostraAreeParticelle"
        Me.ToolStripButton40.Text = "Mostra Aree Particelle S/N"
        Me.ToolStripButton40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton40.ToolTipText = "Particelle Costituite"
        '
        'ToolStripButton41
        '
        Me.ToolStripButton41.Image = CType(resources.GetObject("ToolStripButton41.Image"), System.Drawing.Image)
        Me.ToolStripButton41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton41.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton41.Name = "ToolStripButton41"
        Me.ToolStripButton41.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripButton41.Tag = "ANTIALIASING"
        Me.ToolStripButton41.Text = "Antialiasing S/N"
        Me.ToolStripButton41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton41.ToolTipText = "Visualizza Antialiasing"
        '
        'ToolStripButton42
        '
        Me.ToolStripButton42.Image = CType(resources.GetObject("ToolStripButton42.Image"), System.Drawing.Image)
        Me.ToolStripButton42.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton42.Name = "ToolStripButton42"
        Me.ToolStripButton42.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripButton42.Tag = "CONTORNOMAPPA"
        Me.ToolStripButton42.Text = "Contorno Mappa S/N"
        Me.ToolStripButton42.ToolTipText = "Contorno Mappa SI/NO"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(147, 20)
        Me.ToolStripButton22.Tag = "ingombroDisegno"
        Me.ToolStripButton22.Text = "Ingombro Disegno S/N"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InfoEstrattoToolStripMenuItem, Me.CongelaScongelaToolStripMenuItem, Me.CopiaToolStripMenuItem, Me.DisegnoToolStripMenuItem, Me.PuntoToolStripMenuItem, Me.RifareGeorefToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1222, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem22, Me.ToolStripMenuItem14, Me.ToolStripMenuItem1, Me.ToolStripMenuItem15, Me.ToolStripMenuItem13, Me.ToolStripSeparator3, Me.ToolStripMenuItem3, Me.ChiudiToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.ToolTipText = "Apre e Visualizza"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem5.Text = "Riapri TGF"
        Me.ToolStripMenuItem5.ToolTipText = "Riapre da elenco un file Team Geo File (TGF)"
        Me.ToolStripMenuItem5.Visible = False
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Image = CType(resources.GetObject("ToolStripMenuItem22.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem22.Text = "Apri Lavoro TeamGeo"
        Me.ToolStripMenuItem22.ToolTipText = "Ricerca e apre un lavoro Team Geo File (TGF)"
        Me.ToolStripMenuItem22.Visible = False
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem14.Text = "Salva Veloce"
        Me.ToolStripMenuItem14.ToolTipText = "Salva senza conferma"
        Me.ToolStripMenuItem14.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem1.Text = "Salva con Nome ..."
        Me.ToolStripMenuItem1.ToolTipText = "Salva con altro nome il disegno"
        Me.ToolStripMenuItem1.Visible = False
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem15.Text = "Esporta DXF"
        Me.ToolStripMenuItem15.ToolTipText = "Esporta il disegno in un file DXF per tutti i CAD"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripSeparator5, Me.DaCopiaInFileDioptraToolStripMenuItem, Me.NEQDCSVToolStripMenuItem, Me.ENQDCSVToolStripMenuItem, Me.IncollaDaListaThoposToolStripMenuItem, Me.CSVDiThoposToolStripMenuItem})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem13.Text = "IMPORTA"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem7.Text = "Importa Mappe/EStratti"
        Me.ToolStripMenuItem7.ToolTipText = "Importa, VAX PDF, PMappe PNG, EStratti di Mappa"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(196, 6)
        '
        'DaCopiaInFileDioptraToolStripMenuItem
        '
        Me.DaCopiaInFileDioptraToolStripMenuItem.Name = "DaCopiaInFileDioptraToolStripMenuItem"
        Me.DaCopiaInFileDioptraToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DaCopiaInFileDioptraToolStripMenuItem.Text = "Da CopiaInFile (Dioptra)"
        '
        'NEQDCSVToolStripMenuItem
        '
        Me.NEQDCSVToolStripMenuItem.Name = "NEQDCSVToolStripMenuItem"
        Me.NEQDCSVToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NEQDCSVToolStripMenuItem.Text = "N.E.Q.D (CSV)"
        '
        'ENQDCSVToolStripMenuItem
        '
        Me.ENQDCSVToolStripMenuItem.Name = "ENQDCSVToolStripMenuItem"
        Me.ENQDCSVToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ENQDCSVToolStripMenuItem.Text = "E.N.Q.D (CSV)"
        '
        'IncollaDaListaThoposToolStripMenuItem
        '
        Me.IncollaDaListaThoposToolStripMenuItem.Name = "IncollaDaListaThoposToolStripMenuItem"
        Me.IncollaDaListaThoposToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.IncollaDaListaThoposToolStripMenuItem.Text = "Incolla da Lista Thopos"
        '
        'CSVDiThoposToolStripMenuItem
        '
        Me.CSVDiThoposToolStripMenuItem.Name = "CSVDiThoposToolStripMenuItem"
        Me.CSVDiThoposToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.CSVDiThoposToolStripMenuItem.Text = "CSV di Thopos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem3.Text = "Torna a OK_GeoMappa"
        Me.ToolStripMenuItem3.ToolTipText = "Chiude il programma e torna a OK_GeoMappa"
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Image = CType(resources.GetObject("ChiudiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        Me.ChiudiToolStripMenuItem.ToolTipText = "Chiude il programma dopo il salvataggio del lavoro"
        '
        'InfoEstrattoToolStripMenuItem
        '
        Me.InfoEstrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.PuntiViciniToolStripMenuItem, Me.ParticelleAdiacentiToolStripMenuItem, Me.VerificaStrutturaEstrattoToolStripMenuItem})
        Me.InfoEstrattoToolStripMenuItem.Name = "InfoEstrattoToolStripMenuItem"
        Me.InfoEstrattoToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.InfoEstrattoToolStripMenuItem.Text = "Info Estratto"
        Me.InfoEstrattoToolStripMenuItem.ToolTipText = "Mostra informazioni sul file aperto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(214, 6)
        '
        'PuntiViciniToolStripMenuItem
        '
        Me.PuntiViciniToolStripMenuItem.Name = "PuntiViciniToolStripMenuItem"
        Me.PuntiViciniToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.PuntiViciniToolStripMenuItem.Text = "Punti Vicini"
        '
        'ParticelleAdiacentiToolStripMenuItem
        '
        Me.ParticelleAdiacentiToolStripMenuItem.Name = "ParticelleAdiacentiToolStripMenuItem"
        Me.ParticelleAdiacentiToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ParticelleAdiacentiToolStripMenuItem.Text = "Verifica Adiacenza Particelle"
        '
        'VerificaStrutturaEstrattoToolStripMenuItem
        '
        Me.VerificaStrutturaEstrattoToolStripMenuItem.Name = "VerificaStrutturaEstrattoToolStripMenuItem"
        Me.VerificaStrutturaEstrattoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.VerificaStrutturaEstrattoToolStripMenuItem.Text = "Verifica/Struttura Estratti"
        '
        'CongelaScongelaToolStripMenuItem
        '
        Me.CongelaScongelaToolStripMenuItem.AutoToolTip = True
        Me.CongelaScongelaToolStripMenuItem.Image = CType(resources.GetObject("CongelaScongelaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CongelaScongelaToolStripMenuItem.Name = "CongelaScongelaToolStripMenuItem"
        Me.CongelaScongelaToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.CongelaScongelaToolStripMenuItem.Text = "Configura"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermoToolStripMenuItem, Me.GraficaRasterToolStripMenuItem})
        Me.CopiaToolStripMenuItem.Image = CType(resources.GetObject("CopiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.CopiaToolStripMenuItem.Text = "Copia"
        '
        'SchermoToolStripMenuItem
        '
        Me.SchermoToolStripMenuItem.Image = CType(resources.GetObject("SchermoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchermoToolStripMenuItem.Name = "SchermoToolStripMenuItem"
        Me.SchermoToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SchermoToolStripMenuItem.Text = "Schermo "
        '
        'GraficaRasterToolStripMenuItem
        '
        Me.GraficaRasterToolStripMenuItem.Name = "GraficaRasterToolStripMenuItem"
        Me.GraficaRasterToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.GraficaRasterToolStripMenuItem.Text = "Grafica Raster"
        '
        'DisegnoToolStripMenuItem
        '
        Me.DisegnoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelezionaCorniceToolStripMenuItem})
        Me.DisegnoToolStripMenuItem.Image = CType(resources.GetObject("DisegnoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisegnoToolStripMenuItem.Name = "DisegnoToolStripMenuItem"
        Me.DisegnoToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.DisegnoToolStripMenuItem.Text = "Disegno"
        Me.DisegnoToolStripMenuItem.Visible = False
        '
        'SelezionaCorniceToolStripMenuItem
        '
        Me.SelezionaCorniceToolStripMenuItem.Name = "SelezionaCorniceToolStripMenuItem"
        Me.SelezionaCorniceToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SelezionaCorniceToolStripMenuItem.Text = "Seleziona Cornice"
        '
        'PuntoToolStripMenuItem
        '
        Me.PuntoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LiberoToolStripMenuItem, Me.MedioToolStripMenuItem, Me.SquadroToolStripMenuItem, Me.PuntoAllineatoToolStripMenuItem1, Me.PuntoDistanzaToolStripMenuItem, Me.ToolStripMenuItem2, Me.EliminaToolStripMenuItem, Me.SpostaToolStripMenuItem, Me.PiedeToolStripMenuItem})
        Me.PuntoToolStripMenuItem.Image = CType(resources.GetObject("PuntoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PuntoToolStripMenuItem.Name = "PuntoToolStripMenuItem"
        Me.PuntoToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.PuntoToolStripMenuItem.Text = "Punto"
        Me.PuntoToolStripMenuItem.Visible = False
        '
        'LiberoToolStripMenuItem
        '
        Me.LiberoToolStripMenuItem.Image = CType(resources.GetObject("LiberoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LiberoToolStripMenuItem.Name = "LiberoToolStripMenuItem"
        Me.LiberoToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.LiberoToolStripMenuItem.Text = "Libero"
        Me.LiberoToolStripMenuItem.ToolTipText = "Disegna Punto Libero"
        '
        'MedioToolStripMenuItem
        '
        Me.MedioToolStripMenuItem.Image = CType(resources.GetObject("MedioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MedioToolStripMenuItem.Name = "MedioToolStripMenuItem"
        Me.MedioToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.MedioToolStripMenuItem.Text = "Medio"
        Me.MedioToolStripMenuItem.ToolTipText = "Calcola un nuovo Punto medio"
        '
        'SquadroToolStripMenuItem
        '
        Me.SquadroToolStripMenuItem.Image = CType(resources.GetObject("SquadroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SquadroToolStripMenuItem.Name = "SquadroToolStripMenuItem"
        Me.SquadroToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SquadroToolStripMenuItem.Text = "Squadro"
        Me.SquadroToolStripMenuItem.ToolTipText = "Calcola nuovo Punto a Squadro"
        '
        'PuntoAllineatoToolStripMenuItem1
        '
        Me.PuntoAllineatoToolStripMenuItem1.Image = CType(resources.GetObject("PuntoAllineatoToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PuntoAllineatoToolStripMenuItem1.Name = "PuntoAllineatoToolStripMenuItem1"
        Me.PuntoAllineatoToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.PuntoAllineatoToolStripMenuItem1.Text = "Allineato"
        Me.PuntoAllineatoToolStripMenuItem1.ToolTipText = "Calcola nuovo Punto in allineamento"
        '
        'PuntoDistanzaToolStripMenuItem
        '
        Me.PuntoDistanzaToolStripMenuItem.Image = CType(resources.GetObject("PuntoDistanzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PuntoDistanzaToolStripMenuItem.Name = "PuntoDistanzaToolStripMenuItem"
        Me.PuntoDistanzaToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.PuntoDistanzaToolStripMenuItem.Text = "Distanza"
        Me.PuntoDistanzaToolStripMenuItem.ToolTipText = "Imposta distanza tra Punti"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem2.Text = "Rinomina"
        Me.ToolStripMenuItem2.ToolTipText = "Cambia nome al Punto"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SingoloToolStripMenuItem, Me.DalAlToolStripMenuItem})
        Me.EliminaToolStripMenuItem.Image = CType(resources.GetObject("EliminaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'SingoloToolStripMenuItem
        '
        Me.SingoloToolStripMenuItem.Image = CType(resources.GetObject("SingoloToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SingoloToolStripMenuItem.Name = "SingoloToolStripMenuItem"
        Me.SingoloToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.SingoloToolStripMenuItem.Text = "Singolo"
        '
        'DalAlToolStripMenuItem
        '
        Me.DalAlToolStripMenuItem.Name = "DalAlToolStripMenuItem"
        Me.DalAlToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.DalAlToolStripMenuItem.Text = "dal ... al ..."
        '
        'SpostaToolStripMenuItem
        '
        Me.SpostaToolStripMenuItem.Image = CType(resources.GetObject("SpostaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpostaToolStripMenuItem.Name = "SpostaToolStripMenuItem"
        Me.SpostaToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SpostaToolStripMenuItem.Text = "Sposta"
        Me.SpostaToolStripMenuItem.ToolTipText = "Sposta Punto"
        '
        'PiedeToolStripMenuItem
        '
        Me.PiedeToolStripMenuItem.Image = CType(resources.GetObject("PiedeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PiedeToolStripMenuItem.Name = "PiedeToolStripMenuItem"
        Me.PiedeToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.PiedeToolStripMenuItem.Text = "Piede"
        Me.PiedeToolStripMenuItem.Visible = False
        '
        'RifareGeorefToolStripMenuItem
        '
        Me.RifareGeorefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeoreferenziaTutteLeMappeToolStripMenuItem, Me.EliminaCartiglioToolStripMenuItem1, Me.ASEDMGraphicsToolStripMenuItem1})
        Me.RifareGeorefToolStripMenuItem.Image = CType(resources.GetObject("RifareGeorefToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RifareGeorefToolStripMenuItem.Name = "RifareGeorefToolStripMenuItem"
        Me.RifareGeorefToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.RifareGeorefToolStripMenuItem.Text = "Utility"
        Me.RifareGeorefToolStripMenuItem.Visible = False
        '
        'GeoreferenziaTutteLeMappeToolStripMenuItem
        '
        Me.GeoreferenziaTutteLeMappeToolStripMenuItem.Name = "GeoreferenziaTutteLeMappeToolStripMenuItem"
        Me.GeoreferenziaTutteLeMappeToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.GeoreferenziaTutteLeMappeToolStripMenuItem.Text = "Georeferenzia Tutte le Mappe"
        '
        'EliminaCartiglioToolStripMenuItem1
        '
        Me.EliminaCartiglioToolStripMenuItem1.Name = "EliminaCartiglioToolStripMenuItem1"
        Me.EliminaCartiglioToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.EliminaCartiglioToolStripMenuItem1.Text = "Elimina Cartiglio"
        '
        'ASEDMGraphicsToolStripMenuItem1
        '
        Me.ASEDMGraphicsToolStripMenuItem1.Name = "ASEDMGraphicsToolStripMenuItem1"
        Me.ASEDMGraphicsToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.ASEDMGraphicsToolStripMenuItem1.Text = "ASEDM Graphics"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip2.BackColor = System.Drawing.Color.White
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomToolStripMenuItem, Me.VettorizzaEstrattoToolStripMenuItem, Me.InterrompiComandoToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 24)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1222, 24)
        Me.MenuStrip2.TabIndex = 1
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TuttoToolStripMenuItem, Me.ZoomToolStripMenuItem1, Me.ZoomToolStripMenuItem2, Me.ComandiDaTastieraToolStripMenuItem, Me.CentraSuPuntoToolStripMenuItem})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.ZoomToolStripMenuItem.Text = "   Zoom     "
        '
        'TuttoToolStripMenuItem
        '
        Me.TuttoToolStripMenuItem.Image = CType(resources.GetObject("TuttoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TuttoToolStripMenuItem.Name = "TuttoToolStripMenuItem"
        Me.TuttoToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TuttoToolStripMenuItem.Text = "Tutto"
        '
        'ZoomToolStripMenuItem1
        '
        Me.ZoomToolStripMenuItem1.Image = CType(resources.GetObject("ZoomToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ZoomToolStripMenuItem1.Name = "ZoomToolStripMenuItem1"
        Me.ZoomToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ZoomToolStripMenuItem1.Text = "Zoom +"
        '
        'ZoomToolStripMenuItem2
        '
        Me.ZoomToolStripMenuItem2.Image = CType(resources.GetObject("ZoomToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ZoomToolStripMenuItem2.Name = "ZoomToolStripMenuItem2"
        Me.ZoomToolStripMenuItem2.Size = New System.Drawing.Size(179, 22)
        Me.ZoomToolStripMenuItem2.Text = "Zoom -"
        '
        'ComandiDaTastieraToolStripMenuItem
        '
        Me.ComandiDaTastieraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Numerico8SpostaSuToolStripMenuItem, Me.Numerico2spostaGiùToolStripMenuItem, Me.Numerico4spostaSinistraToolStripMenuItem, Me.Numerico6spostaDestraToolStripMenuItem, Me.Numerico5zoomTuttoToolStripMenuItem, Me.ToolStripMenuItem18, Me.CtrlFrecciaSuspostaSuToolStripMenuItem, Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem, Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem, Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem, Me.TastozoomToolStripMenuItem, Me.TastozoomMenoToolStripMenuItem, Me.PulsanteDestroMousePANDinamicoToolStripMenuItem, Me.ESCInterrmompeIlComandoAttivoToolStripMenuItem})
        Me.ComandiDaTastieraToolStripMenuItem.Image = CType(resources.GetObject("ComandiDaTastieraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ComandiDaTastieraToolStripMenuItem.Name = "ComandiDaTastieraToolStripMenuItem"
        Me.ComandiDaTastieraToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ComandiDaTastieraToolStripMenuItem.Text = "Comandi da Tastiera"
        '
        'Numerico8SpostaSuToolStripMenuItem
        '
        Me.Numerico8SpostaSuToolStripMenuItem.Image = CType(resources.GetObject("Numerico8SpostaSuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico8SpostaSuToolStripMenuItem.Name = "Numerico8SpostaSuToolStripMenuItem"
        Me.Numerico8SpostaSuToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.Numerico8SpostaSuToolStripMenuItem.Text = "Numerico 8 (sposta su)"
        '
        'Numerico2spostaGiùToolStripMenuItem
        '
        Me.Numerico2spostaGiùToolStripMenuItem.Image = CType(resources.GetObject("Numerico2spostaGiùToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico2spostaGiùToolStripMenuItem.Name = "Numerico2spostaGiùToolStripMenuItem"
        Me.Numerico2spostaGiùToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.Numerico2spostaGiùToolStripMenuItem.Text = "Numerico 2 (sposta giù)"
        '
        'Numerico4spostaSinistraToolStripMenuItem
        '
        Me.Numerico4spostaSinistraToolStripMenuItem.Image = CType(resources.GetObject("Numerico4spostaSinistraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico4spostaSinistraToolStripMenuItem.Name = "Numerico4spostaSinistraToolStripMenuItem"
        Me.Numerico4spostaSinistraToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.Numerico4spostaSinistraToolStripMenuItem.Text = "Numerico 4 (sposta sinistra)"
        '
        'Numerico6spostaDestraToolStripMenuItem
        '
        Me.Numerico6spostaDestraToolStripMenuItem.Image = CType(resources.GetObject("Numerico6spostaDestraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico6spostaDestraToolStripMenuItem.Name = "Numerico6spostaDestraToolStripMenuItem"
        Me.Numerico6spostaDestraToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.Numerico6spostaDestraToolStripMenuItem.Text = "Numerico 6 (sposta destra)"
        '
        'Numerico5zoomTuttoToolStripMenuItem
        '
        Me.Numerico5zoomTuttoToolStripMenuItem.Image = CType(resources.GetObject("Numerico5zoomTuttoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Numerico5zoomTuttoToolStripMenuItem.Name = "Numerico5zoomTuttoToolStripMenuItem"
        Me.Numerico5zoomTuttoToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.Numerico5zoomTuttoToolStripMenuItem.Text = "Numerico 5 (zoom Tutto)"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItem18.Text = "Numeroco 0 (zoom su PNG Estratto)"
        '
        'CtrlFrecciaSuspostaSuToolStripMenuItem
        '
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaSuspostaSuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Name = "CtrlFrecciaSuspostaSuToolStripMenuItem"
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.CtrlFrecciaSuspostaSuToolStripMenuItem.Text = "Ctrl +Freccia su (sposta su)"
        '
        'CtrlFrecciaGiùspostaGiùToolStripMenuItem
        '
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaGiùspostaGiùToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Name = "CtrlFrecciaGiùspostaGiùToolStripMenuItem"
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.CtrlFrecciaGiùspostaGiùToolStripMenuItem.Text = "Ctrl + Freccia giù (sposta giù)"
        '
        'CtrlFrecciaSinistraspostaSinistraToolStripMenuItem
        '
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Name = "CtrlFrecciaSinistraspostaSinistraToolStripMenuItem"
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.CtrlFrecciaSinistraspostaSinistraToolStripMenuItem.Text = "Ctrl + Freccia sinistra (sposta sinistra)"
        '
        'CtrlFrecciaDestraspostaDestraToolStripMenuItem
        '
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Image = CType(resources.GetObject("CtrlFrecciaDestraspostaDestraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Name = "CtrlFrecciaDestraspostaDestraToolStripMenuItem"
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.CtrlFrecciaDestraspostaDestraToolStripMenuItem.Text = "Ctrl + Freccia destra (sposta destra)"
        '
        'TastozoomToolStripMenuItem
        '
        Me.TastozoomToolStripMenuItem.Image = CType(resources.GetObject("TastozoomToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TastozoomToolStripMenuItem.Name = "TastozoomToolStripMenuItem"
        Me.TastozoomToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.TastozoomToolStripMenuItem.Text = "Tasto + (zoom +)"
        '
        'TastozoomMenoToolStripMenuItem
        '
        Me.TastozoomMenoToolStripMenuItem.Image = CType(resources.GetObject("TastozoomMenoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TastozoomMenoToolStripMenuItem.Name = "TastozoomMenoToolStripMenuItem"
        Me.TastozoomMenoToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.TastozoomMenoToolStripMenuItem.Text = "Tasto - (zoom meno)"
        '
        'PulsanteDestroMousePANDinamicoToolStripMenuItem
        '
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Name = "PulsanteDestroMousePANDinamicoToolStripMenuItem"
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.PulsanteDestroMousePANDinamicoToolStripMenuItem.Text = "Pulsante - Destro Mouse (PAN Dinamico)"
        '
        'ESCInterrmompeIlComandoAttivoToolStripMenuItem
        '
        Me.ESCInterrmompeIlComandoAttivoToolStripMenuItem.Name = "ESCInterrmompeIlComandoAttivoToolStripMenuItem"
        Me.ESCInterrmompeIlComandoAttivoToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.ESCInterrmompeIlComandoAttivoToolStripMenuItem.Text = "ESC - Interrmompe il Comando Attivo"
        '
        'CentraSuPuntoToolStripMenuItem
        '
        Me.CentraSuPuntoToolStripMenuItem.Name = "CentraSuPuntoToolStripMenuItem"
        Me.CentraSuPuntoToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CentraSuPuntoToolStripMenuItem.Text = "Centra su Punto"
        '
        'VettorizzaEstrattoToolStripMenuItem
        '
        Me.VettorizzaEstrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisegnaPuntoToolStripMenuItem, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.DisegnaContornoToolStripMenuItem, Me.ToolStripMenuItem23, Me.ToolStripSeparator12, Me.AnnullaToolStripMenuItem, Me.ToolStripMenuItem21, Me.ToolStripSeparator13, Me.SalvaModificheToolStripMenuItem})
        Me.VettorizzaEstrattoToolStripMenuItem.Name = "VettorizzaEstrattoToolStripMenuItem"
        Me.VettorizzaEstrattoToolStripMenuItem.Size = New System.Drawing.Size(105, 20)
        Me.VettorizzaEstrattoToolStripMenuItem.Text = "Modifica Mappa"
        '
        'DisegnaPuntoToolStripMenuItem
        '
        Me.DisegnaPuntoToolStripMenuItem.Image = CType(resources.GetObject("DisegnaPuntoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisegnaPuntoToolStripMenuItem.Name = "DisegnaPuntoToolStripMenuItem"
        Me.DisegnaPuntoToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.DisegnaPuntoToolStripMenuItem.Tag = "DISEGNAPUNTOestratto"
        Me.DisegnaPuntoToolStripMenuItem.Text = "Inserisci Punto"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem19.Tag = "DISEGNA_PUNTO_SU_CONTORNO"
        Me.ToolStripMenuItem19.Text = "Inserisci Punto su Contorno P/F"
        Me.ToolStripMenuItem19.ToolTipText = "Inserisce un Punto su un Lato di Particella/e"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = CType(resources.GetObject("ToolStripMenuItem20.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem20.Tag = "SpostapuntoEstratto"
        Me.ToolStripMenuItem20.Text = "Sposta Punto Estratto"
        '
        'DisegnaContornoToolStripMenuItem
        '
        Me.DisegnaContornoToolStripMenuItem.Image = CType(resources.GetObject("DisegnaContornoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisegnaContornoToolStripMenuItem.Name = "DisegnaContornoToolStripMenuItem"
        Me.DisegnaContornoToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.DisegnaContornoToolStripMenuItem.Tag = "DISEGNACONTORNO"
        Me.DisegnaContornoToolStripMenuItem.Text = "Vettorizza Particella/Fabbricato"
        Me.DisegnaContornoToolStripMenuItem.ToolTipText = "Disegna un Contorno Chiuso"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = CType(resources.GetObject("ToolStripMenuItem23.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem23.Text = "Elimina Punto (%)"
        Me.ToolStripMenuItem23.ToolTipText = "Elimina un Punto dall'EStratto"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(236, 6)
        '
        'AnnullaToolStripMenuItem
        '
        Me.AnnullaToolStripMenuItem.Image = CType(resources.GetObject("AnnullaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnnullaToolStripMenuItem.Name = "AnnullaToolStripMenuItem"
        Me.AnnullaToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.AnnullaToolStripMenuItem.Text = "Annulla"
        Me.AnnullaToolStripMenuItem.ToolTipText = "Annulla ultima modifica"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = CType(resources.GetObject("ToolStripMenuItem21.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(239, 22)
        Me.ToolStripMenuItem21.Text = "Ripristina"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(236, 6)
        '
        'SalvaModificheToolStripMenuItem
        '
        Me.SalvaModificheToolStripMenuItem.Image = CType(resources.GetObject("SalvaModificheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaModificheToolStripMenuItem.Name = "SalvaModificheToolStripMenuItem"
        Me.SalvaModificheToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SalvaModificheToolStripMenuItem.Text = "Salva Modifiche EMP"
        '
        'InterrompiComandoToolStripMenuItem
        '
        Me.InterrompiComandoToolStripMenuItem.Image = CType(resources.GetObject("InterrompiComandoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InterrompiComandoToolStripMenuItem.Name = "InterrompiComandoToolStripMenuItem"
        Me.InterrompiComandoToolStripMenuItem.Size = New System.Drawing.Size(174, 20)
        Me.InterrompiComandoToolStripMenuItem.Text = "Interrompi Comando (ESC)"
        Me.InterrompiComandoToolStripMenuItem.ToolTipText = "Interrompi Comando [ESC]"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripTextBox2})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(323, 39)
        Me.ToolStrip3.TabIndex = 7
        Me.ToolStrip3.Visible = False
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(120, 36)
        Me.ToolStripButton17.Text = "Disegna Punto"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(139, 36)
        Me.ToolStripButton18.Text = "Disegna Contorno"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(50, 39)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13})
        Me.ToolStrip2.Location = New System.Drawing.Point(6, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(81, 25)
        Me.ToolStrip2.TabIndex = 8
        Me.ToolStrip2.Visible = False
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton11"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Text = "ToolStripButton12"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripButton19, Me.ToolStripButton14, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton15})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 48)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1222, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 2
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.White
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.ToolTipText = "Zoom +"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.Color.White
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.ToolTipText = "Zoom -"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.BackColor = System.Drawing.Color.White
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.ToolTipText = "Zoom Tutto"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.BackColor = System.Drawing.Color.White
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton19.ToolTipText = "Zoom su Immagine Estratto"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.ToolTipText = "Centra su Punto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.BackColor = System.Drawing.Color.White
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.ToolTipText = "Sposta Sinistra"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.BackColor = System.Drawing.Color.White
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.ToolTipText = "Sposta Destra"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.BackColor = System.Drawing.Color.White
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.ToolTipText = "Sposta Su"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.BackColor = System.Drawing.Color.White
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.ToolTipText = "Sposta Giù"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton15.Text = "ToolStripButton15"
        Me.ToolStripButton15.ToolTipText = "Rigenera"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1222, 554)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip2
        Me.Name = "Form1"
        Me.Text = "OK_GeoVisualizza"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.RightToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
