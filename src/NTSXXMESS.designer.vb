Partial Class NTSXXMESS
    Inherits NTSUserControl
#Region "Codice generato da Progettazione Windows Form "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Public Overridable Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXMESS))
		Me.pnAll = New SytaVan.NTSPanel()
		Me.pnFill = New SytaVan.NTSPanel()
		Me.cmdTuttiComm = New SytaVan.NTSButton()
		Me.edPrimoMessaggio = New SytaVan.NTSRichTextBox()
		Me.pnLeft = New SytaVan.NTSPanel()
		Me.lbWhiteLeft = New SytaVan.NTSLabel()
		Me.lbBackLeft = New SytaVan.NTSLabel()
		Me.pnRight = New SytaVan.NTSPanel()
		Me.lbWhiteRight = New SytaVan.NTSLabel()
		Me.lbBackRight = New SytaVan.NTSLabel()
		Me.pnBottom = New SytaVan.NTSPanel()
		Me.cmdNotifiche = New SytaVan.NTSButton()
		Me.cmdAggUtenti = New SytaVan.NTSButton()
		Me.cmdAggDocu = New SytaVan.NTSButton()
		Me.cmdPermessi = New SytaVan.NTSButton()
		Me.cmdCommenta = New SytaVan.NTSButton()
		Me.lbBorder = New SytaVan.NTSLabel()
		Me.lbBackBottom = New SytaVan.NTSLabel()
		Me.pnTop = New SytaVan.NTSPanel()
		Me.cmdEspandiFile = New SytaVan.NTSButton()
		Me.pnPiace = New SytaVan.NTSPanel()
		Me.cmdSiPiace = New SytaVan.NTSButton()
		Me.cmdNoPiace = New SytaVan.NTSButton()
		Me.cmdForsePiace = New SytaVan.NTSButton()
		Me.lbBackPiace = New SytaVan.NTSLabel()
		Me.cmdEspandiUtenti = New SytaVan.NTSButton()
		Me.lbOraCreazione = New SytaVan.NTSLabel()
		Me.lbVisibile = New SytaVan.NTSLabel()
		Me.lbDataCreazione = New SytaVan.NTSLabel()
		Me.lbBackTop = New SytaVan.NTSLabel()
		Me.pnCancella = New SytaVan.NTSPanel()
		Me.cmdDelete = New SytaVan.NTSButton()
		Me.lbBackCancella = New SytaVan.NTSLabel()
		Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
		Me.ceCreate = New SytaVan.NTSXXMIUS()
		CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAll.SuspendLayout()
		CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnFill.SuspendLayout()
		CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnLeft.SuspendLayout()
		CType(Me.pnRight, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRight.SuspendLayout()
		CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnBottom.SuspendLayout()
		CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnTop.SuspendLayout()
		CType(Me.pnPiace, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnPiace.SuspendLayout()
		CType(Me.pnCancella, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnCancella.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnAll
		'
		Me.pnAll.AllowDrop = True
		Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnAll.Appearance.Options.UseBackColor = True
		Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnAll.Controls.Add(Me.pnFill)
		Me.pnAll.Controls.Add(Me.pnLeft)
		Me.pnAll.Controls.Add(Me.pnRight)
		Me.pnAll.Controls.Add(Me.pnBottom)
		Me.pnAll.Controls.Add(Me.pnTop)
		Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnAll.Location = New System.Drawing.Point(0, 0)
		Me.pnAll.Name = "pnAll"
		Me.pnAll.NTSActiveTrasparency = True
		Me.pnAll.Size = New System.Drawing.Size(600, 115)
		Me.pnAll.TabIndex = 0
		Me.pnAll.Text = "NtsPanel1"
		'
		'pnFill
		'
		Me.pnFill.AllowDrop = True
		Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnFill.Appearance.Options.UseBackColor = True
		Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnFill.Controls.Add(Me.cmdTuttiComm)
		Me.pnFill.Controls.Add(Me.edPrimoMessaggio)
		Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnFill.Location = New System.Drawing.Point(154, 40)
		Me.pnFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnFill.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnFill.Name = "pnFill"
		Me.pnFill.NTSActiveTrasparency = True
		Me.pnFill.Size = New System.Drawing.Size(296, 38)
		Me.pnFill.TabIndex = 2
		Me.pnFill.Text = "NtsPanel3"
		'
		'cmdTuttiComm
		'
		Me.cmdTuttiComm.Appearance.BackColor = System.Drawing.Color.Beige
		Me.cmdTuttiComm.Appearance.Options.UseBackColor = True
		Me.cmdTuttiComm.Appearance.Options.UseTextOptions = True
		Me.cmdTuttiComm.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.cmdTuttiComm.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
		Me.cmdTuttiComm.Dock = System.Windows.Forms.DockStyle.Top
		Me.cmdTuttiComm.ImageText = ""
		Me.cmdTuttiComm.Location = New System.Drawing.Point(0, 41)
		Me.cmdTuttiComm.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdTuttiComm.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdTuttiComm.Name = "cmdTuttiComm"
		Me.cmdTuttiComm.NTSContextMenu = Nothing
		Me.cmdTuttiComm.Size = New System.Drawing.Size(296, 28)
		Me.cmdTuttiComm.TabIndex = 17
		Me.cmdTuttiComm.Text = "Mostra tutti i commenti"
		Me.cmdTuttiComm.Visible = False
		'
		'edPrimoMessaggio
		'
		Me.edPrimoMessaggio.AcceptsTab = True
		Me.edPrimoMessaggio.BackColor = System.Drawing.Color.GhostWhite
		Me.edPrimoMessaggio.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.edPrimoMessaggio.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.edPrimoMessaggio.Dock = System.Windows.Forms.DockStyle.Top
		Me.edPrimoMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edPrimoMessaggio.HideSelection = False
		Me.edPrimoMessaggio.Location = New System.Drawing.Point(0, 0)
		Me.edPrimoMessaggio.Name = "edPrimoMessaggio"
		Me.edPrimoMessaggio.ReadOnly = True
		Me.edPrimoMessaggio.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.edPrimoMessaggio.Size = New System.Drawing.Size(296, 41)
		Me.edPrimoMessaggio.TabIndex = 1
		Me.edPrimoMessaggio.Text = ""
		'
		'pnLeft
		'
		Me.pnLeft.AllowDrop = True
		Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnLeft.Appearance.Options.UseBackColor = True
		Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnLeft.Controls.Add(Me.lbWhiteLeft)
		Me.pnLeft.Controls.Add(Me.lbBackLeft)
		Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnLeft.Location = New System.Drawing.Point(0, 40)
		Me.pnLeft.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnLeft.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnLeft.Name = "pnLeft"
		Me.pnLeft.NTSActiveTrasparency = True
		Me.pnLeft.Size = New System.Drawing.Size(154, 38)
		Me.pnLeft.TabIndex = 7
		Me.pnLeft.Text = "NtsPanel3"
		Me.pnLeft.Visible = False
		'
		'lbWhiteLeft
		'
		Me.lbWhiteLeft.BackColor = System.Drawing.Color.White
		Me.lbWhiteLeft.Dock = System.Windows.Forms.DockStyle.Right
		Me.lbWhiteLeft.Location = New System.Drawing.Point(153, 0)
		Me.lbWhiteLeft.Name = "lbWhiteLeft"
		Me.lbWhiteLeft.NTSDbField = ""
		Me.lbWhiteLeft.Size = New System.Drawing.Size(1, 38)
		Me.lbWhiteLeft.TabIndex = 12
		Me.lbWhiteLeft.Tooltip = ""
		Me.lbWhiteLeft.UseMnemonic = False
		'
		'lbBackLeft
		'
		Me.lbBackLeft.BackColor = System.Drawing.Color.GhostWhite
		Me.lbBackLeft.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbBackLeft.Location = New System.Drawing.Point(0, 0)
		Me.lbBackLeft.Name = "lbBackLeft"
		Me.lbBackLeft.NTSDbField = ""
		Me.lbBackLeft.Size = New System.Drawing.Size(154, 38)
		Me.lbBackLeft.TabIndex = 10
		Me.lbBackLeft.Text = "Post visibile da:"
		Me.lbBackLeft.Tooltip = ""
		Me.lbBackLeft.UseMnemonic = False
		'
		'pnRight
		'
		Me.pnRight.AllowDrop = True
		Me.pnRight.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnRight.Appearance.Options.UseBackColor = True
		Me.pnRight.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnRight.Controls.Add(Me.lbWhiteRight)
		Me.pnRight.Controls.Add(Me.lbBackRight)
		Me.pnRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnRight.Location = New System.Drawing.Point(450, 40)
		Me.pnRight.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnRight.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnRight.Name = "pnRight"
		Me.pnRight.NTSActiveTrasparency = True
		Me.pnRight.Size = New System.Drawing.Size(150, 38)
		Me.pnRight.TabIndex = 3
		Me.pnRight.Text = "NtsPanel3"
		'
		'lbWhiteRight
		'
		Me.lbWhiteRight.BackColor = System.Drawing.Color.White
		Me.lbWhiteRight.Dock = System.Windows.Forms.DockStyle.Left
		Me.lbWhiteRight.Location = New System.Drawing.Point(0, 0)
		Me.lbWhiteRight.Name = "lbWhiteRight"
		Me.lbWhiteRight.NTSDbField = ""
		Me.lbWhiteRight.Size = New System.Drawing.Size(1, 38)
		Me.lbWhiteRight.TabIndex = 1
		Me.lbWhiteRight.Tooltip = ""
		Me.lbWhiteRight.UseMnemonic = False
		'
		'lbBackRight
		'
		Me.lbBackRight.BackColor = System.Drawing.Color.GhostWhite
		Me.lbBackRight.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbBackRight.Location = New System.Drawing.Point(0, 0)
		Me.lbBackRight.Name = "lbBackRight"
		Me.lbBackRight.NTSDbField = ""
		Me.lbBackRight.Size = New System.Drawing.Size(150, 38)
		Me.lbBackRight.TabIndex = 10
		Me.lbBackRight.Text = "Allegati:"
		Me.lbBackRight.Tooltip = ""
		Me.lbBackRight.UseMnemonic = False
		'
		'pnBottom
		'
		Me.pnBottom.AllowDrop = True
		Me.pnBottom.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnBottom.Appearance.Options.UseBackColor = True
		Me.pnBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnBottom.Controls.Add(Me.cmdNotifiche)
		Me.pnBottom.Controls.Add(Me.cmdAggUtenti)
		Me.pnBottom.Controls.Add(Me.cmdAggDocu)
		Me.pnBottom.Controls.Add(Me.cmdPermessi)
		Me.pnBottom.Controls.Add(Me.cmdCommenta)
		Me.pnBottom.Controls.Add(Me.lbBorder)
		Me.pnBottom.Controls.Add(Me.lbBackBottom)
		Me.pnBottom.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnBottom.Location = New System.Drawing.Point(0, 78)
		Me.pnBottom.Name = "pnBottom"
		Me.pnBottom.NTSActiveTrasparency = True
		Me.pnBottom.Size = New System.Drawing.Size(600, 37)
		Me.pnBottom.TabIndex = 1
		Me.pnBottom.Text = "NtsPanel2"
		'
		'cmdNotifiche
		'
		Me.cmdNotifiche.AllowDrop = True
		Me.cmdNotifiche.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdNotifiche.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdNotifiche.Appearance.Options.UseBackColor = True
		Me.cmdNotifiche.Appearance.Options.UseForeColor = True
		Me.cmdNotifiche.Image = CType(resources.GetObject("cmdNotifiche.Image"), System.Drawing.Image)
		Me.cmdNotifiche.ImageText = ""
		Me.cmdNotifiche.Location = New System.Drawing.Point(87, 3)
		Me.cmdNotifiche.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdNotifiche.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdNotifiche.Name = "cmdNotifiche"
		Me.cmdNotifiche.NTSContextMenu = Nothing
		Me.cmdNotifiche.Size = New System.Drawing.Size(40, 28)
		Me.cmdNotifiche.TabIndex = 20
		Me.cmdNotifiche.ToolTip = "Configurazione notifiche"
		'
		'cmdAggUtenti
		'
		Me.cmdAggUtenti.AllowDrop = True
		Me.cmdAggUtenti.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdAggUtenti.Appearance.Options.UseBackColor = True
		Me.cmdAggUtenti.Image = CType(resources.GetObject("cmdAggUtenti.Image"), System.Drawing.Image)
		Me.cmdAggUtenti.ImageText = ""
		Me.cmdAggUtenti.Location = New System.Drawing.Point(45, 3)
		Me.cmdAggUtenti.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdAggUtenti.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdAggUtenti.Name = "cmdAggUtenti"
		Me.cmdAggUtenti.NTSContextMenu = Nothing
		Me.cmdAggUtenti.Size = New System.Drawing.Size(40, 28)
		Me.cmdAggUtenti.TabIndex = 17
		Me.cmdAggUtenti.ToolTip = "Aggiungi relazioni al post"
		'
		'cmdAggDocu
		'
		Me.cmdAggDocu.AllowDrop = True
		Me.cmdAggDocu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAggDocu.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdAggDocu.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdAggDocu.Appearance.Options.UseBackColor = True
		Me.cmdAggDocu.Appearance.Options.UseForeColor = True
		Me.cmdAggDocu.Image = CType(resources.GetObject("cmdAggDocu.Image"), System.Drawing.Image)
		Me.cmdAggDocu.ImageText = ""
		Me.cmdAggDocu.Location = New System.Drawing.Point(440, 3)
		Me.cmdAggDocu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdAggDocu.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdAggDocu.Name = "cmdAggDocu"
		Me.cmdAggDocu.NTSContextMenu = Nothing
		Me.cmdAggDocu.Size = New System.Drawing.Size(73, 28)
		Me.cmdAggDocu.TabIndex = 16
		Me.cmdAggDocu.Text = "Allega"
		'
		'cmdPermessi
		'
		Me.cmdPermessi.AllowDrop = True
		Me.cmdPermessi.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdPermessi.Appearance.Options.UseBackColor = True
		Me.cmdPermessi.Image = CType(resources.GetObject("cmdPermessi.Image"), System.Drawing.Image)
		Me.cmdPermessi.ImageText = ""
		Me.cmdPermessi.Location = New System.Drawing.Point(3, 3)
		Me.cmdPermessi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdPermessi.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdPermessi.Name = "cmdPermessi"
		Me.cmdPermessi.NTSContextMenu = Nothing
		Me.cmdPermessi.Size = New System.Drawing.Size(40, 28)
		Me.cmdPermessi.TabIndex = 16
		Me.cmdPermessi.ToolTip = "Modifica permessi post"
		'
		'cmdCommenta
		'
		Me.cmdCommenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCommenta.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdCommenta.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdCommenta.Appearance.Options.UseBackColor = True
		Me.cmdCommenta.Appearance.Options.UseForeColor = True
		Me.cmdCommenta.Image = CType(resources.GetObject("cmdCommenta.Image"), System.Drawing.Image)
		Me.cmdCommenta.ImageText = ""
		Me.cmdCommenta.Location = New System.Drawing.Point(515, 3)
		Me.cmdCommenta.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdCommenta.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdCommenta.Name = "cmdCommenta"
		Me.cmdCommenta.NTSContextMenu = Nothing
		Me.cmdCommenta.Size = New System.Drawing.Size(82, 28)
		Me.cmdCommenta.TabIndex = 11
		Me.cmdCommenta.Text = "Commenta"
		'
		'lbBorder
		'
		Me.lbBorder.BackColor = System.Drawing.Color.White
		Me.lbBorder.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.lbBorder.Location = New System.Drawing.Point(0, 36)
		Me.lbBorder.Name = "lbBorder"
		Me.lbBorder.NTSDbField = ""
		Me.lbBorder.Size = New System.Drawing.Size(600, 1)
		Me.lbBorder.TabIndex = 8
		Me.lbBorder.Tooltip = ""
		Me.lbBorder.UseMnemonic = False
		'
		'lbBackBottom
		'
		Me.lbBackBottom.BackColor = System.Drawing.Color.GhostWhite
		Me.lbBackBottom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackBottom.Location = New System.Drawing.Point(0, 0)
		Me.lbBackBottom.Name = "lbBackBottom"
		Me.lbBackBottom.NTSDbField = ""
		Me.lbBackBottom.Size = New System.Drawing.Size(600, 37)
		Me.lbBackBottom.TabIndex = 9
		Me.lbBackBottom.Tooltip = ""
		Me.lbBackBottom.UseMnemonic = False
		'
		'pnTop
		'
		Me.pnTop.AllowDrop = True
		Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnTop.Appearance.Options.UseBackColor = True
		Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnTop.Controls.Add(Me.cmdEspandiFile)
		Me.pnTop.Controls.Add(Me.pnPiace)
		Me.pnTop.Controls.Add(Me.cmdEspandiUtenti)
		Me.pnTop.Controls.Add(Me.lbOraCreazione)
		Me.pnTop.Controls.Add(Me.ceCreate)
		Me.pnTop.Controls.Add(Me.lbVisibile)
		Me.pnTop.Controls.Add(Me.lbDataCreazione)
		Me.pnTop.Controls.Add(Me.lbBackTop)
		Me.pnTop.Controls.Add(Me.pnCancella)
		Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnTop.Location = New System.Drawing.Point(0, 0)
		Me.pnTop.Name = "pnTop"
		Me.pnTop.NTSActiveTrasparency = True
		Me.pnTop.Size = New System.Drawing.Size(600, 40)
		Me.pnTop.TabIndex = 0
		Me.pnTop.Text = "NtsPanel1"
		'
		'cmdEspandiFile
		'
		Me.cmdEspandiFile.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdEspandiFile.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdEspandiFile.Appearance.Options.UseBackColor = True
		Me.cmdEspandiFile.Appearance.Options.UseForeColor = True
		Me.cmdEspandiFile.Image = CType(resources.GetObject("cmdEspandiFile.Image"), System.Drawing.Image)
		Me.cmdEspandiFile.ImageText = ""
		Me.cmdEspandiFile.Location = New System.Drawing.Point(274, 18)
		Me.cmdEspandiFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdEspandiFile.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdEspandiFile.Name = "cmdEspandiFile"
		Me.cmdEspandiFile.NTSContextMenu = Nothing
		Me.cmdEspandiFile.Size = New System.Drawing.Size(30, 20)
		Me.cmdEspandiFile.TabIndex = 18
		Me.cmdEspandiFile.ToolTip = "Mostra allegati"
		'
		'pnPiace
		'
		Me.pnPiace.AllowDrop = True
		Me.pnPiace.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnPiace.Appearance.Options.UseBackColor = True
		Me.pnPiace.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnPiace.Controls.Add(Me.cmdSiPiace)
		Me.pnPiace.Controls.Add(Me.cmdNoPiace)
		Me.pnPiace.Controls.Add(Me.cmdForsePiace)
		Me.pnPiace.Controls.Add(Me.lbBackPiace)
		Me.pnPiace.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnPiace.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnPiace.Location = New System.Drawing.Point(448, 0)
		Me.pnPiace.Name = "pnPiace"
		Me.pnPiace.NTSActiveTrasparency = True
		Me.pnPiace.Size = New System.Drawing.Size(130, 40)
		Me.pnPiace.TabIndex = 20
		Me.pnPiace.Text = "NtsPanel1"
		'
		'cmdSiPiace
		'
		Me.cmdSiPiace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSiPiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdSiPiace.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdSiPiace.Appearance.Options.UseBackColor = True
		Me.cmdSiPiace.Appearance.Options.UseForeColor = True
		Me.cmdSiPiace.Image = CType(resources.GetObject("cmdSiPiace.Image"), System.Drawing.Image)
		Me.cmdSiPiace.ImageText = ""
		Me.cmdSiPiace.Location = New System.Drawing.Point(3, 6)
		Me.cmdSiPiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdSiPiace.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdSiPiace.Name = "cmdSiPiace"
		Me.cmdSiPiace.NTSContextMenu = Nothing
		Me.cmdSiPiace.Size = New System.Drawing.Size(40, 28)
		Me.cmdSiPiace.TabIndex = 12
		Me.cmdSiPiace.Text = "0"
		Me.cmdSiPiace.ToolTip = "Sono favorevole"
		'
		'cmdNoPiace
		'
		Me.cmdNoPiace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdNoPiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdNoPiace.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdNoPiace.Appearance.Options.UseBackColor = True
		Me.cmdNoPiace.Appearance.Options.UseForeColor = True
		Me.cmdNoPiace.Image = CType(resources.GetObject("cmdNoPiace.Image"), System.Drawing.Image)
		Me.cmdNoPiace.ImageText = ""
		Me.cmdNoPiace.Location = New System.Drawing.Point(45, 6)
		Me.cmdNoPiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdNoPiace.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdNoPiace.Name = "cmdNoPiace"
		Me.cmdNoPiace.NTSContextMenu = Nothing
		Me.cmdNoPiace.Size = New System.Drawing.Size(40, 28)
		Me.cmdNoPiace.TabIndex = 13
		Me.cmdNoPiace.Text = "0"
		Me.cmdNoPiace.ToolTip = "Sono contrario"
		'
		'cmdForsePiace
		'
		Me.cmdForsePiace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdForsePiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdForsePiace.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdForsePiace.Appearance.Options.UseBackColor = True
		Me.cmdForsePiace.Appearance.Options.UseForeColor = True
		Me.cmdForsePiace.Image = CType(resources.GetObject("cmdForsePiace.Image"), System.Drawing.Image)
		Me.cmdForsePiace.ImageText = ""
		Me.cmdForsePiace.Location = New System.Drawing.Point(87, 6)
		Me.cmdForsePiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdForsePiace.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdForsePiace.Name = "cmdForsePiace"
		Me.cmdForsePiace.NTSContextMenu = Nothing
		Me.cmdForsePiace.Size = New System.Drawing.Size(40, 28)
		Me.cmdForsePiace.TabIndex = 14
		Me.cmdForsePiace.Text = "0"
		Me.cmdForsePiace.ToolTip = "Sono indeciso"
		'
		'lbBackPiace
		'
		Me.lbBackPiace.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbBackPiace.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackPiace.Location = New System.Drawing.Point(0, 0)
		Me.lbBackPiace.Name = "lbBackPiace"
		Me.lbBackPiace.NTSDbField = ""
		Me.lbBackPiace.Size = New System.Drawing.Size(130, 40)
		Me.lbBackPiace.TabIndex = 0
		Me.lbBackPiace.Tooltip = ""
		Me.lbBackPiace.UseMnemonic = False
		'
		'cmdEspandiUtenti
		'
		Me.cmdEspandiUtenti.Appearance.BackColor = System.Drawing.Color.DarkBlue
		Me.cmdEspandiUtenti.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdEspandiUtenti.Appearance.Options.UseBackColor = True
		Me.cmdEspandiUtenti.Appearance.Options.UseForeColor = True
		Me.cmdEspandiUtenti.Image = CType(resources.GetObject("cmdEspandiUtenti.Image"), System.Drawing.Image)
		Me.cmdEspandiUtenti.ImageText = ""
		Me.cmdEspandiUtenti.Location = New System.Drawing.Point(242, 18)
		Me.cmdEspandiUtenti.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdEspandiUtenti.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdEspandiUtenti.Name = "cmdEspandiUtenti"
		Me.cmdEspandiUtenti.NTSContextMenu = Nothing
		Me.cmdEspandiUtenti.Size = New System.Drawing.Size(30, 20)
		Me.cmdEspandiUtenti.TabIndex = 19
		Me.cmdEspandiUtenti.ToolTip = "Mostra gli utenti che possono visualizzare il post"
		'
		'lbOraCreazione
		'
		Me.lbOraCreazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lbOraCreazione.AutoSize = True
		Me.lbOraCreazione.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbOraCreazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbOraCreazione.ForeColor = System.Drawing.Color.White
		Me.lbOraCreazione.Location = New System.Drawing.Point(223, 6)
		Me.lbOraCreazione.Name = "lbOraCreazione"
		Me.lbOraCreazione.NTSDbField = ""
		Me.lbOraCreazione.Size = New System.Drawing.Size(40, 13)
		Me.lbOraCreazione.TabIndex = 15
		Me.lbOraCreazione.Text = "h12.06"
		Me.lbOraCreazione.Tooltip = ""
		Me.lbOraCreazione.UseMnemonic = False
		'
		'lbVisibile
		'
		Me.lbVisibile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lbVisibile.AutoSize = True
		Me.lbVisibile.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbVisibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbVisibile.ForeColor = System.Drawing.Color.LimeGreen
		Me.lbVisibile.Location = New System.Drawing.Point(155, 21)
		Me.lbVisibile.Name = "lbVisibile"
		Me.lbVisibile.NTSDbField = ""
		Me.lbVisibile.Size = New System.Drawing.Size(56, 13)
		Me.lbVisibile.TabIndex = 3
		Me.lbVisibile.Text = "Pubblico"
		Me.lbVisibile.Tooltip = ""
		Me.lbVisibile.UseMnemonic = False
		'
		'lbDataCreazione
		'
		Me.lbDataCreazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lbDataCreazione.AutoSize = True
		Me.lbDataCreazione.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbDataCreazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbDataCreazione.ForeColor = System.Drawing.Color.White
		Me.lbDataCreazione.Location = New System.Drawing.Point(155, 6)
		Me.lbDataCreazione.Name = "lbDataCreazione"
		Me.lbDataCreazione.NTSDbField = ""
		Me.lbDataCreazione.Size = New System.Drawing.Size(71, 13)
		Me.lbDataCreazione.TabIndex = 2
		Me.lbDataCreazione.Text = "07.09.2012"
		Me.lbDataCreazione.Tooltip = ""
		Me.lbDataCreazione.UseMnemonic = False
		'
		'lbBackTop
		'
		Me.lbBackTop.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbBackTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackTop.Location = New System.Drawing.Point(0, 0)
		Me.lbBackTop.Name = "lbBackTop"
		Me.lbBackTop.NTSDbField = ""
		Me.lbBackTop.Size = New System.Drawing.Size(578, 40)
		Me.lbBackTop.TabIndex = 10
		Me.lbBackTop.Tooltip = ""
		Me.lbBackTop.UseMnemonic = False
		'
		'pnCancella
		'
		Me.pnCancella.AllowDrop = True
		Me.pnCancella.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnCancella.Appearance.Options.UseBackColor = True
		Me.pnCancella.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnCancella.Controls.Add(Me.cmdDelete)
		Me.pnCancella.Controls.Add(Me.lbBackCancella)
		Me.pnCancella.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnCancella.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnCancella.Location = New System.Drawing.Point(578, 0)
		Me.pnCancella.Name = "pnCancella"
		Me.pnCancella.NTSActiveTrasparency = True
		Me.pnCancella.Size = New System.Drawing.Size(22, 40)
		Me.pnCancella.TabIndex = 21
		Me.pnCancella.Text = "NtsPanel1"
		'
		'cmdDelete
		'
		Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDelete.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
		Me.cmdDelete.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelete.Appearance.ForeColor = System.Drawing.Color.White
		Me.cmdDelete.Appearance.Options.UseBackColor = True
		Me.cmdDelete.Appearance.Options.UseFont = True
		Me.cmdDelete.Appearance.Options.UseForeColor = True
		Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
		Me.cmdDelete.ImageText = ""
		Me.cmdDelete.Location = New System.Drawing.Point(1, 2)
		Me.cmdDelete.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdDelete.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.NTSContextMenu = Nothing
		Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
		Me.cmdDelete.TabIndex = 3
		Me.cmdDelete.TabStop = False
		'
		'lbBackCancella
		'
		Me.lbBackCancella.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lbBackCancella.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbBackCancella.Location = New System.Drawing.Point(0, 0)
		Me.lbBackCancella.Name = "lbBackCancella"
		Me.lbBackCancella.NTSDbField = ""
		Me.lbBackCancella.Size = New System.Drawing.Size(22, 40)
		Me.lbBackCancella.TabIndex = 1
		Me.lbBackCancella.Tooltip = ""
		Me.lbBackCancella.UseMnemonic = False
		'
		'ceCreate
		'
		Me.ceCreate.AllowDrop = True
		Me.ceCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ceCreate.Location = New System.Drawing.Point(2, 4)
		Me.ceCreate.Name = "ceCreate"
		Me.ceCreate.NtsBar1 = Nothing
		Me.ceCreate.NtsBarManager1 = Nothing
		Me.ceCreate.NTSMenu = Nothing
		Me.ceCreate.Size = New System.Drawing.Size(151, 32)
		Me.ceCreate.strNomeCampo = ""
		Me.ceCreate.TabIndex = 4
		Me.ceCreate.tlbAggiungiALista = Nothing
		Me.ceCreate.tlbApriScheda = Nothing
		Me.ceCreate.tlbCancella = Nothing
		Me.ceCreate.tlbCercaPost = Nothing
		Me.ceCreate.tlbCreaRelazione = Nothing
		Me.ceCreate.tlbDitta1 = Nothing
		Me.ceCreate.tlbDitta10 = Nothing
		Me.ceCreate.tlbDitta2 = Nothing
		Me.ceCreate.tlbDitta3 = Nothing
		Me.ceCreate.tlbDitta4 = Nothing
		Me.ceCreate.tlbDitta5 = Nothing
		Me.ceCreate.tlbDitta6 = Nothing
		Me.ceCreate.tlbDitta7 = Nothing
		Me.ceCreate.tlbDitta8 = Nothing
		Me.ceCreate.tlbDitta9 = Nothing
		Me.ceCreate.tlbEscludiDitta = Nothing
		Me.ceCreate.tlbLista1 = Nothing
		Me.ceCreate.tlbLista10 = Nothing
		Me.ceCreate.tlbLista11 = Nothing
		Me.ceCreate.tlbLista12 = Nothing
		Me.ceCreate.tlbLista13 = Nothing
		Me.ceCreate.tlbLista14 = Nothing
		Me.ceCreate.tlbLista15 = Nothing
		Me.ceCreate.tlbLista16 = Nothing
		Me.ceCreate.tlbLista17 = Nothing
		Me.ceCreate.tlbLista18 = Nothing
		Me.ceCreate.tlbLista19 = Nothing
		Me.ceCreate.tlbLista2 = Nothing
		Me.ceCreate.tlbLista20 = Nothing
		Me.ceCreate.tlbLista3 = Nothing
		Me.ceCreate.tlbLista4 = Nothing
		Me.ceCreate.tlbLista5 = Nothing
		Me.ceCreate.tlbLista6 = Nothing
		Me.ceCreate.tlbLista7 = Nothing
		Me.ceCreate.tlbLista8 = Nothing
		Me.ceCreate.tlbLista9 = Nothing
		Me.ceCreate.tlbNotifiche = Nothing
		Me.ceCreate.tlbNuovaOff = Nothing
		Me.ceCreate.tlbNuovo = Nothing
		Me.ceCreate.tlbNuovoAppunt = Nothing
		Me.ceCreate.tlbNuovoDoc = Nothing
		Me.ceCreate.tlbNuovoOrdine = Nothing
		Me.ceCreate.tlbNuovoPost = Nothing
		Me.ceCreate.tlbRelaz = Nothing
		Me.ceCreate.tlbRimuovi = Nothing
		Me.ceCreate.Visible = False
		'
		'NTSXXMESS
		'
		Me.Controls.Add(Me.pnAll)
		Me.Controls.Add(Me.barDockControlLeft)
		Me.Controls.Add(Me.barDockControlRight)
		Me.Controls.Add(Me.barDockControlBottom)
		Me.Controls.Add(Me.barDockControlTop)
		Me.Name = "NTSXXMESS"
		Me.Size = New System.Drawing.Size(600, 115)
		CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnAll.ResumeLayout(False)
		CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnFill.ResumeLayout(False)
		CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnLeft.ResumeLayout(False)
		CType(Me.pnRight, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnRight.ResumeLayout(False)
		CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnBottom.ResumeLayout(False)
		CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnTop.ResumeLayout(False)
		Me.pnTop.PerformLayout()
		CType(Me.pnPiace, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnPiace.ResumeLayout(False)
		CType(Me.pnCancella, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnCancella.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region


End Class
