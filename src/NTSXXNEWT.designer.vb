Partial Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl

    'NOTA: la procedura che segue è richiesta da Progettazione moduli Windows Form
    'Può essere modificata in Progettazione moduli Windows Form.  
    'Non modificarla nell'editor del codice.
    Public Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXNEWT))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.pnTestoFill = New SytaVan.NTSPanel
        Me.edMessaggio = New SytaVan.NTSRichTextBox
        Me.pnMessaggioTop = New SytaVan.NTSPanel
        Me.pnTestoBottom = New SytaVan.NTSPanel
        Me.cmdPermessi = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        Me.cmdFont = New SytaVan.NTSButton
        Me.cmdColore = New SytaVan.NTSButton
        Me.lbBackColor2 = New SytaVan.NTSLabel
        Me.imgDocContrai = New SytaVan.NTSPictureBox
        Me.imgUserContrai = New SytaVan.NTSPictureBox
        Me.pnLeft = New SytaVan.NTSPanel
        Me.pnUserFill = New SytaVan.NTSPanel
        Me.pnUserScroll = New SytaVan.NTSPanel
        Me.grUser = New SytaVan.NTSGrid
        Me.grvUser = New SytaVan.NTSGridView
        Me.xx_user = New SytaVan.NTSGridColumn
        Me.lbInfoUtenti = New SytaVan.NTSLabel
        Me.lbBackColor5 = New SytaVan.NTSLabel
        Me.lbBack6 = New SytaVan.NTSLabel
        Me.vScrollUser = New SytaVan.NTSVScrollBarDvx
        Me.pnUserBottom = New SytaVan.NTSPanel
        Me.cmdAggLista = New SytaVan.NTSButton
        Me.cmdNotifiche = New SytaVan.NTSButton
        Me.cmdCancUser = New SytaVan.NTSButton
        Me.cmdAggUser = New SytaVan.NTSButton
        Me.lbBackColor1 = New SytaVan.NTSLabel
        Me.pnRight = New SytaVan.NTSPanel
        Me.pnFileFill = New SytaVan.NTSPanel
        Me.pnFileScroll = New SytaVan.NTSPanel
        Me.grFile = New SytaVan.NTSGrid
        Me.grvFile = New SytaVan.NTSGridView
        Me.xx_file = New SytaVan.NTSGridColumn
        Me.lbBackColor4 = New SytaVan.NTSLabel
        Me.lbBackColor7 = New SytaVan.NTSLabel
        Me.vScrollFile = New SytaVan.NTSVScrollBarDvx
        Me.pnFileBottom = New SytaVan.NTSPanel
        Me.cmdApriFile = New SytaVan.NTSButton
        Me.cmdCancFile = New SytaVan.NTSButton
        Me.cmdAggDocu = New SytaVan.NTSButton
        Me.lbBackColor3 = New SytaVan.NTSLabel
        Me.cdSelectColor = New SytaVan.NTSColorDialog
        Me.fdSelectFont = New SytaVan.NTSFontDialog
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoFill.SuspendLayout()
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoBottom.SuspendLayout()
        CType(Me.imgDocContrai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUserContrai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnLeft.SuspendLayout()
        CType(Me.pnUserFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUserFill.SuspendLayout()
        CType(Me.pnUserScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUserScroll.SuspendLayout()
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnUserBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUserBottom.SuspendLayout()
        CType(Me.pnRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRight.SuspendLayout()
        CType(Me.pnFileFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFileFill.SuspendLayout()
        CType(Me.pnFileScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFileScroll.SuspendLayout()
        CType(Me.grFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFileBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFileBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnFill)
        Me.pnAll.Controls.Add(Me.imgDocContrai)
        Me.pnAll.Controls.Add(Me.imgUserContrai)
        Me.pnAll.Controls.Add(Me.pnLeft)
        Me.pnAll.Controls.Add(Me.pnRight)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(600, 220)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "SolnonexPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFill.Controls.Add(Me.pnTestoFill)
        Me.pnFill.Controls.Add(Me.pnMessaggioTop)
        Me.pnFill.Controls.Add(Me.pnTestoBottom)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFill.Location = New System.Drawing.Point(192, 0)
        Me.pnFill.Name = "pnFill"
        Me.pnFill.NTSActiveTrasparency = True
        Me.pnFill.Size = New System.Drawing.Size(250, 220)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "SolnonexPanel1"
        '
        'pnTestoFill
        '
        Me.pnTestoFill.AllowDrop = True
        Me.pnTestoFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestoFill.Appearance.Options.UseBackColor = True
        Me.pnTestoFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestoFill.Controls.Add(Me.edMessaggio)
        Me.pnTestoFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTestoFill.Location = New System.Drawing.Point(0, 0)
        Me.pnTestoFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTestoFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTestoFill.Name = "pnTestoFill"
        Me.pnTestoFill.NTSActiveTrasparency = True
        Me.pnTestoFill.Size = New System.Drawing.Size(250, 182)
        Me.pnTestoFill.TabIndex = 2
        Me.pnTestoFill.Text = "SolnonexPanel1"
        '
        'edMessaggio
        '
        Me.edMessaggio.AcceptsTab = True
        Me.edMessaggio.BackColor = System.Drawing.Color.LightBlue
        Me.edMessaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMessaggio.ForeColor = System.Drawing.Color.White
        Me.edMessaggio.HideSelection = False
        Me.edMessaggio.Location = New System.Drawing.Point(0, 0)
        Me.edMessaggio.Name = "edMessaggio"
        Me.edMessaggio.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.edMessaggio.Size = New System.Drawing.Size(250, 182)
        Me.edMessaggio.TabIndex = 0
        Me.edMessaggio.Text = ""
        '
        'pnMessaggioTop
        '
        Me.pnMessaggioTop.AllowDrop = True
        Me.pnMessaggioTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggioTop.Appearance.Options.UseBackColor = True
        Me.pnMessaggioTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggioTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggioTop.Location = New System.Drawing.Point(0, 0)
        Me.pnMessaggioTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggioTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggioTop.Name = "pnMessaggioTop"
        Me.pnMessaggioTop.NTSActiveTrasparency = True
        Me.pnMessaggioTop.Size = New System.Drawing.Size(266, 34)
        Me.pnMessaggioTop.TabIndex = 3
        Me.pnMessaggioTop.Text = "SolnonexPanel1"
        '
        'pnTestoBottom
        '
        Me.pnTestoBottom.AllowDrop = True
        Me.pnTestoBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestoBottom.Appearance.Options.UseBackColor = True
        Me.pnTestoBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestoBottom.Controls.Add(Me.cmdPermessi)
        Me.pnTestoBottom.Controls.Add(Me.cmdAnnulla)
        Me.pnTestoBottom.Controls.Add(Me.cmdConferma)
        Me.pnTestoBottom.Controls.Add(Me.cmdFont)
        Me.pnTestoBottom.Controls.Add(Me.cmdColore)
        Me.pnTestoBottom.Controls.Add(Me.lbBackColor2)
        Me.pnTestoBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnTestoBottom.Location = New System.Drawing.Point(0, 182)
        Me.pnTestoBottom.Name = "pnTestoBottom"
        Me.pnTestoBottom.NTSActiveTrasparency = True
        Me.pnTestoBottom.Size = New System.Drawing.Size(250, 38)
        Me.pnTestoBottom.TabIndex = 1
        Me.pnTestoBottom.Text = "SolnonexPanel1"
        '
        'cmdPermessi
        '
        Me.cmdPermessi.AllowDrop = True
        Me.cmdPermessi.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdPermessi.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdPermessi.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdPermessi.Appearance.Options.UseBackColor = True
        Me.cmdPermessi.Appearance.Options.UseForeColor = True
        Me.cmdPermessi.Image = CType(resources.GetObject("cmdPermessi.Image"), System.Drawing.Image)
        Me.cmdPermessi.ImageText = ""
        Me.cmdPermessi.Location = New System.Drawing.Point(149, 1)
        Me.cmdPermessi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdPermessi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPermessi.Name = "cmdPermessi"
        Me.cmdPermessi.NTSContextMenu = Nothing
        Me.cmdPermessi.Size = New System.Drawing.Size(40, 36)
        Me.cmdPermessi.TabIndex = 14
        Me.cmdPermessi.ToolTip = "Imposta permessi"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.AllowDrop = True
        Me.cmdAnnulla.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdAnnulla.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdAnnulla.Appearance.Options.UseBackColor = True
        Me.cmdAnnulla.Appearance.Options.UseForeColor = True
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(1, 1)
        Me.cmdAnnulla.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAnnulla.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.NTSContextMenu = Nothing
        Me.cmdAnnulla.Size = New System.Drawing.Size(56, 36)
        Me.cmdAnnulla.TabIndex = 13
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.AllowDrop = True
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdConferma.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdConferma.Appearance.Options.UseBackColor = True
        Me.cmdConferma.Appearance.Options.UseForeColor = True
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(189, 1)
        Me.cmdConferma.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdConferma.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.NTSContextMenu = Nothing
        Me.cmdConferma.Size = New System.Drawing.Size(62, 36)
        Me.cmdConferma.TabIndex = 12
        Me.cmdConferma.Text = "Pubblica"
        '
        'cmdFont
        '
        Me.cmdFont.AllowDrop = True
        Me.cmdFont.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFont.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdFont.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdFont.Appearance.Options.UseBackColor = True
        Me.cmdFont.Appearance.Options.UseForeColor = True
        Me.cmdFont.Image = CType(resources.GetObject("cmdFont.Image"), System.Drawing.Image)
        Me.cmdFont.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdFont.ImageText = ""
        Me.cmdFont.Location = New System.Drawing.Point(63, 1)
        Me.cmdFont.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdFont.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.NTSContextMenu = Nothing
        Me.cmdFont.Size = New System.Drawing.Size(40, 36)
        Me.cmdFont.TabIndex = 11
        Me.cmdFont.ToolTip = "Cambia font"
        '
        'cmdColore
        '
        Me.cmdColore.AllowDrop = True
        Me.cmdColore.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdColore.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdColore.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdColore.Appearance.Options.UseBackColor = True
        Me.cmdColore.Appearance.Options.UseForeColor = True
        Me.cmdColore.Image = CType(resources.GetObject("cmdColore.Image"), System.Drawing.Image)
        Me.cmdColore.ImageText = ""
        Me.cmdColore.Location = New System.Drawing.Point(104, 1)
        Me.cmdColore.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdColore.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdColore.Name = "cmdColore"
        Me.cmdColore.NTSContextMenu = Nothing
        Me.cmdColore.Size = New System.Drawing.Size(40, 36)
        Me.cmdColore.TabIndex = 8
        Me.cmdColore.ToolTip = "Cambia colore"
        '
        'lbBackColor2
        '
        Me.lbBackColor2.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor2.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor2.Name = "lbBackColor2"
        Me.lbBackColor2.NTSDbField = ""
        Me.lbBackColor2.Size = New System.Drawing.Size(250, 38)
        Me.lbBackColor2.TabIndex = 19
        Me.lbBackColor2.Tooltip = ""
        Me.lbBackColor2.UseMnemonic = False
        '
        'imgDocContrai
        '
        Me.imgDocContrai.AllowDrop = True
        Me.imgDocContrai.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDocContrai.Dock = System.Windows.Forms.DockStyle.Right
        Me.imgDocContrai.EditValue = resources.GetObject("imgDocContrai.EditValue")
        Me.imgDocContrai.Location = New System.Drawing.Point(442, 0)
        Me.imgDocContrai.Name = "imgDocContrai"
        Me.imgDocContrai.NTSContextMenu = Nothing
        Me.imgDocContrai.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.imgDocContrai.Properties.Appearance.Options.UseBackColor = True
        Me.imgDocContrai.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgDocContrai.Properties.ShowMenu = False
        Me.imgDocContrai.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imgDocContrai.Size = New System.Drawing.Size(8, 220)
        Me.imgDocContrai.TabIndex = 5
        '
        'imgUserContrai
        '
        Me.imgUserContrai.AllowDrop = True
        Me.imgUserContrai.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUserContrai.Dock = System.Windows.Forms.DockStyle.Left
        Me.imgUserContrai.EditValue = resources.GetObject("imgUserContrai.EditValue")
        Me.imgUserContrai.Location = New System.Drawing.Point(184, 0)
        Me.imgUserContrai.Name = "imgUserContrai"
        Me.imgUserContrai.NTSContextMenu = Nothing
        Me.imgUserContrai.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.imgUserContrai.Properties.Appearance.Options.UseBackColor = True
        Me.imgUserContrai.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgUserContrai.Properties.ShowMenu = False
        Me.imgUserContrai.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imgUserContrai.Size = New System.Drawing.Size(8, 220)
        Me.imgUserContrai.TabIndex = 3
        '
        'pnLeft
        '
        Me.pnLeft.AllowDrop = True
        Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Appearance.Options.UseBackColor = True
        Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeft.Controls.Add(Me.pnUserFill)
        Me.pnLeft.Controls.Add(Me.vScrollUser)
        Me.pnLeft.Controls.Add(Me.pnUserBottom)
        Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.NTSActiveTrasparency = True
        Me.pnLeft.Size = New System.Drawing.Size(184, 220)
        Me.pnLeft.TabIndex = 1
        Me.pnLeft.Text = "SolnonexPanel1"
        '
        'pnUserFill
        '
        Me.pnUserFill.AllowDrop = True
        Me.pnUserFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUserFill.Appearance.Options.UseBackColor = True
        Me.pnUserFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUserFill.Controls.Add(Me.pnUserScroll)
        Me.pnUserFill.Controls.Add(Me.lbBack6)
        Me.pnUserFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUserFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnUserFill.Location = New System.Drawing.Point(0, 0)
        Me.pnUserFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnUserFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnUserFill.Name = "pnUserFill"
        Me.pnUserFill.NTSActiveTrasparency = True
        Me.pnUserFill.Size = New System.Drawing.Size(167, 182)
        Me.pnUserFill.TabIndex = 1
        Me.pnUserFill.Text = "SolnonexPanel1"
        '
        'pnUserScroll
        '
        Me.pnUserScroll.AllowDrop = True
        Me.pnUserScroll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnUserScroll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUserScroll.Appearance.Options.UseBackColor = True
        Me.pnUserScroll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUserScroll.Controls.Add(Me.grUser)
        Me.pnUserScroll.Controls.Add(Me.lbInfoUtenti)
        Me.pnUserScroll.Controls.Add(Me.lbBackColor5)
        Me.pnUserScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUserScroll.Location = New System.Drawing.Point(0, 0)
        Me.pnUserScroll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnUserScroll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnUserScroll.Name = "pnUserScroll"
        Me.pnUserScroll.NTSActiveTrasparency = True
        Me.pnUserScroll.Size = New System.Drawing.Size(167, 182)
        Me.pnUserScroll.TabIndex = 1
        Me.pnUserScroll.Text = "SolnonexPanel1"
        '
        'grUser
        '
        Me.grUser.EmbeddedNavigator.Name = ""
        Me.grUser.Location = New System.Drawing.Point(3, 41)
        Me.grUser.MainView = Me.grvUser
        Me.grUser.Name = "grUser"
        Me.grUser.Size = New System.Drawing.Size(240, 103)
        Me.grUser.TabIndex = 21
        Me.grUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUser})
        '
        'grvUser
        '
        Me.grvUser.ActiveFilterEnabled = False
        Me.grvUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_user})
        Me.grvUser.Enabled = True
        Me.grvUser.GridControl = Me.grUser
        Me.grvUser.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvUser.MinRowHeight = 14
        Me.grvUser.Name = "grvUser"
        Me.grvUser.NTSAllowDelete = True
        Me.grvUser.NTSAllowInsert = True
        Me.grvUser.NTSAllowUpdate = True
        Me.grvUser.NTSMenuContext = Nothing
        Me.grvUser.OptionsCustomization.AllowRowSizing = True
        Me.grvUser.OptionsFilter.AllowFilterEditor = False
        Me.grvUser.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvUser.OptionsNavigation.UseTabKey = False
        Me.grvUser.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvUser.OptionsView.ColumnAutoWidth = False
        Me.grvUser.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvUser.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvUser.OptionsView.ShowGroupPanel = False
        Me.grvUser.RowHeight = 14
        '
        'xx_user
        '
        Me.xx_user.AppearanceCell.Options.UseBackColor = True
        Me.xx_user.AppearanceCell.Options.UseTextOptions = True
        Me.xx_user.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_user.Caption = "Utenti"
        Me.xx_user.Enabled = True
        Me.xx_user.FieldName = "xx_user"
        Me.xx_user.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_user.Name = "xx_user"
        Me.xx_user.NTSRepositoryComboBox = Nothing
        Me.xx_user.NTSRepositoryItemCheck = Nothing
        Me.xx_user.NTSRepositoryItemMemo = Nothing
        Me.xx_user.NTSRepositoryItemText = Nothing
        Me.xx_user.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_user.OptionsFilter.AllowFilter = False
        Me.xx_user.Visible = True
        Me.xx_user.VisibleIndex = 0
        Me.xx_user.Width = 70
        '
        'lbInfoUtenti
        '
        Me.lbInfoUtenti.BackColor = System.Drawing.Color.DarkBlue
        Me.lbInfoUtenti.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbInfoUtenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInfoUtenti.ForeColor = System.Drawing.Color.White
        Me.lbInfoUtenti.Location = New System.Drawing.Point(0, 0)
        Me.lbInfoUtenti.Name = "lbInfoUtenti"
        Me.lbInfoUtenti.NTSDbField = ""
        Me.lbInfoUtenti.Size = New System.Drawing.Size(167, 117)
        Me.lbInfoUtenti.TabIndex = 0
        Me.lbInfoUtenti.Text = "Il messaggio sarà visibile da tutti." & vbCrLf & vbCrLf & "Per limitare l'accesso a solo alcuni utent" & _
            "i trascinare gli utenti o le liste che li contengono sopra il messaggio."
        Me.lbInfoUtenti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbInfoUtenti.Tooltip = ""
        Me.lbInfoUtenti.UseMnemonic = False
        '
        'lbBackColor5
        '
        Me.lbBackColor5.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor5.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor5.Name = "lbBackColor5"
        Me.lbBackColor5.NTSDbField = ""
        Me.lbBackColor5.Size = New System.Drawing.Size(167, 182)
        Me.lbBackColor5.TabIndex = 19
        Me.lbBackColor5.Tooltip = ""
        Me.lbBackColor5.UseMnemonic = False
        '
        'lbBack6
        '
        Me.lbBack6.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBack6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBack6.Location = New System.Drawing.Point(0, 0)
        Me.lbBack6.Name = "lbBack6"
        Me.lbBack6.NTSDbField = ""
        Me.lbBack6.Size = New System.Drawing.Size(167, 182)
        Me.lbBack6.TabIndex = 20
        Me.lbBack6.Tooltip = ""
        Me.lbBack6.UseMnemonic = False
        '
        'vScrollUser
        '
        Me.vScrollUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.vScrollUser.Location = New System.Drawing.Point(167, 0)
        Me.vScrollUser.Name = "vScrollUser"
        Me.vScrollUser.Size = New System.Drawing.Size(17, 182)
        Me.vScrollUser.TabIndex = 5
        Me.vScrollUser.Visible = False
        '
        'pnUserBottom
        '
        Me.pnUserBottom.AllowDrop = True
        Me.pnUserBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUserBottom.Appearance.Options.UseBackColor = True
        Me.pnUserBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUserBottom.Controls.Add(Me.cmdAggLista)
        Me.pnUserBottom.Controls.Add(Me.cmdNotifiche)
        Me.pnUserBottom.Controls.Add(Me.cmdCancUser)
        Me.pnUserBottom.Controls.Add(Me.cmdAggUser)
        Me.pnUserBottom.Controls.Add(Me.lbBackColor1)
        Me.pnUserBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUserBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnUserBottom.Location = New System.Drawing.Point(0, 182)
        Me.pnUserBottom.Name = "pnUserBottom"
        Me.pnUserBottom.NTSActiveTrasparency = True
        Me.pnUserBottom.Size = New System.Drawing.Size(184, 38)
        Me.pnUserBottom.TabIndex = 0
        Me.pnUserBottom.Text = "SolnonexPanel1"
        '
        'cmdAggLista
        '
        Me.cmdAggLista.AllowDrop = True
        Me.cmdAggLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAggLista.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdAggLista.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdAggLista.Appearance.Options.UseBackColor = True
        Me.cmdAggLista.Appearance.Options.UseForeColor = True
        Me.cmdAggLista.Image = CType(resources.GetObject("cmdAggLista.Image"), System.Drawing.Image)
        Me.cmdAggLista.ImageText = ""
        Me.cmdAggLista.Location = New System.Drawing.Point(51, 1)
        Me.cmdAggLista.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAggLista.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAggLista.Name = "cmdAggLista"
        Me.cmdAggLista.NTSContextMenu = Nothing
        Me.cmdAggLista.Size = New System.Drawing.Size(40, 36)
        Me.cmdAggLista.TabIndex = 20
        Me.cmdAggLista.ToolTip = "Seleziona utenti"
        '
        'cmdNotifiche
        '
        Me.cmdNotifiche.AllowDrop = True
        Me.cmdNotifiche.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdNotifiche.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdNotifiche.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdNotifiche.Appearance.Options.UseBackColor = True
        Me.cmdNotifiche.Appearance.Options.UseForeColor = True
        Me.cmdNotifiche.Image = CType(resources.GetObject("cmdNotifiche.Image"), System.Drawing.Image)
        Me.cmdNotifiche.ImageText = ""
        Me.cmdNotifiche.Location = New System.Drawing.Point(97, 1)
        Me.cmdNotifiche.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNotifiche.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNotifiche.Name = "cmdNotifiche"
        Me.cmdNotifiche.NTSContextMenu = Nothing
        Me.cmdNotifiche.Size = New System.Drawing.Size(40, 36)
        Me.cmdNotifiche.TabIndex = 19
        Me.cmdNotifiche.ToolTip = "Configurazione notifiche"
        '
        'cmdCancUser
        '
        Me.cmdCancUser.AllowDrop = True
        Me.cmdCancUser.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdCancUser.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdCancUser.Appearance.Options.UseBackColor = True
        Me.cmdCancUser.Appearance.Options.UseForeColor = True
        Me.cmdCancUser.Image = CType(resources.GetObject("cmdCancUser.Image"), System.Drawing.Image)
        Me.cmdCancUser.ImageText = ""
        Me.cmdCancUser.Location = New System.Drawing.Point(1, 1)
        Me.cmdCancUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdCancUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancUser.Name = "cmdCancUser"
        Me.cmdCancUser.NTSContextMenu = Nothing
        Me.cmdCancUser.Size = New System.Drawing.Size(40, 36)
        Me.cmdCancUser.TabIndex = 17
        Me.cmdCancUser.ToolTip = "Escludi utente dal post"
        '
        'cmdAggUser
        '
        Me.cmdAggUser.AllowDrop = True
        Me.cmdAggUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAggUser.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdAggUser.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdAggUser.Appearance.Options.UseBackColor = True
        Me.cmdAggUser.Appearance.Options.UseForeColor = True
        Me.cmdAggUser.Image = CType(resources.GetObject("cmdAggUser.Image"), System.Drawing.Image)
        Me.cmdAggUser.ImageText = ""
        Me.cmdAggUser.Location = New System.Drawing.Point(143, 1)
        Me.cmdAggUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAggUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAggUser.Name = "cmdAggUser"
        Me.cmdAggUser.NTSContextMenu = Nothing
        Me.cmdAggUser.Size = New System.Drawing.Size(40, 36)
        Me.cmdAggUser.TabIndex = 16
        Me.cmdAggUser.ToolTip = "Seleziona utenti"
        '
        'lbBackColor1
        '
        Me.lbBackColor1.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor1.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor1.Name = "lbBackColor1"
        Me.lbBackColor1.NTSDbField = ""
        Me.lbBackColor1.Size = New System.Drawing.Size(184, 38)
        Me.lbBackColor1.TabIndex = 18
        Me.lbBackColor1.Tooltip = ""
        Me.lbBackColor1.UseMnemonic = False
        '
        'pnRight
        '
        Me.pnRight.AllowDrop = True
        Me.pnRight.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRight.Appearance.Options.UseBackColor = True
        Me.pnRight.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRight.Controls.Add(Me.pnFileFill)
        Me.pnRight.Controls.Add(Me.vScrollFile)
        Me.pnRight.Controls.Add(Me.pnFileBottom)
        Me.pnRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnRight.Location = New System.Drawing.Point(450, 0)
        Me.pnRight.Name = "pnRight"
        Me.pnRight.NTSActiveTrasparency = True
        Me.pnRight.Size = New System.Drawing.Size(150, 220)
        Me.pnRight.TabIndex = 0
        Me.pnRight.Text = "SolnonexPanel1"
        '
        'pnFileFill
        '
        Me.pnFileFill.AllowDrop = True
        Me.pnFileFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFileFill.Appearance.Options.UseBackColor = True
        Me.pnFileFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFileFill.Controls.Add(Me.pnFileScroll)
        Me.pnFileFill.Controls.Add(Me.lbBackColor7)
        Me.pnFileFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFileFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFileFill.Location = New System.Drawing.Point(0, 0)
        Me.pnFileFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFileFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFileFill.Name = "pnFileFill"
        Me.pnFileFill.NTSActiveTrasparency = True
        Me.pnFileFill.Size = New System.Drawing.Size(133, 182)
        Me.pnFileFill.TabIndex = 3
        '
        'pnFileScroll
        '
        Me.pnFileScroll.AllowDrop = True
        Me.pnFileScroll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnFileScroll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFileScroll.Appearance.Options.UseBackColor = True
        Me.pnFileScroll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFileScroll.Controls.Add(Me.grFile)
        Me.pnFileScroll.Controls.Add(Me.lbBackColor4)
        Me.pnFileScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFileScroll.Location = New System.Drawing.Point(0, 0)
        Me.pnFileScroll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFileScroll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFileScroll.Name = "pnFileScroll"
        Me.pnFileScroll.NTSActiveTrasparency = True
        Me.pnFileScroll.Size = New System.Drawing.Size(133, 181)
        Me.pnFileScroll.TabIndex = 0
        Me.pnFileScroll.Text = "SolnonexPanel1"
        '
        'grFile
        '
        Me.grFile.EmbeddedNavigator.Name = ""
        Me.grFile.Location = New System.Drawing.Point(14, 3)
        Me.grFile.MainView = Me.grvFile
        Me.grFile.Name = "grFile"
        Me.grFile.Size = New System.Drawing.Size(211, 141)
        Me.grFile.TabIndex = 20
        Me.grFile.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvFile})
        '
        'grvFile
        '
        Me.grvFile.ActiveFilterEnabled = False
        Me.grvFile.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_file})
        Me.grvFile.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvFile.Enabled = True
        Me.grvFile.GridControl = Me.grFile
        Me.grvFile.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvFile.MinRowHeight = 14
        Me.grvFile.Name = "grvFile"
        Me.grvFile.NTSAllowDelete = True
        Me.grvFile.NTSAllowInsert = True
        Me.grvFile.NTSAllowUpdate = True
        Me.grvFile.NTSMenuContext = Nothing
        Me.grvFile.OptionsCustomization.AllowRowSizing = True
        Me.grvFile.OptionsFilter.AllowFilterEditor = False
        Me.grvFile.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvFile.OptionsNavigation.UseTabKey = False
        Me.grvFile.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvFile.OptionsView.ColumnAutoWidth = False
        Me.grvFile.OptionsView.EnableAppearanceEvenRow = True
        Me.grvFile.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvFile.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvFile.OptionsView.ShowGroupPanel = False
        Me.grvFile.RowHeight = 16
        '
        'xx_file
        '
        Me.xx_file.AppearanceCell.Options.UseBackColor = True
        Me.xx_file.AppearanceCell.Options.UseTextOptions = True
        Me.xx_file.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_file.Caption = "Allegato"
        Me.xx_file.Enabled = True
        Me.xx_file.FieldName = "xx_file"
        Me.xx_file.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_file.Name = "xx_file"
        Me.xx_file.NTSRepositoryComboBox = Nothing
        Me.xx_file.NTSRepositoryItemCheck = Nothing
        Me.xx_file.NTSRepositoryItemMemo = Nothing
        Me.xx_file.NTSRepositoryItemText = Nothing
        Me.xx_file.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_file.OptionsFilter.AllowFilter = False
        Me.xx_file.Visible = True
        Me.xx_file.VisibleIndex = 0
        Me.xx_file.Width = 70
        '
        'lbBackColor4
        '
        Me.lbBackColor4.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor4.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor4.Name = "lbBackColor4"
        Me.lbBackColor4.NTSDbField = ""
        Me.lbBackColor4.Size = New System.Drawing.Size(133, 181)
        Me.lbBackColor4.TabIndex = 19
        Me.lbBackColor4.Tooltip = ""
        Me.lbBackColor4.UseMnemonic = False
        '
        'lbBackColor7
        '
        Me.lbBackColor7.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor7.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor7.Name = "lbBackColor7"
        Me.lbBackColor7.NTSDbField = ""
        Me.lbBackColor7.Size = New System.Drawing.Size(133, 182)
        Me.lbBackColor7.TabIndex = 20
        Me.lbBackColor7.Tooltip = ""
        Me.lbBackColor7.UseMnemonic = False
        '
        'vScrollFile
        '
        Me.vScrollFile.Dock = System.Windows.Forms.DockStyle.Right
        Me.vScrollFile.Location = New System.Drawing.Point(133, 0)
        Me.vScrollFile.Name = "vScrollFile"
        Me.vScrollFile.Size = New System.Drawing.Size(17, 182)
        Me.vScrollFile.TabIndex = 4
        Me.vScrollFile.Visible = False
        '
        'pnFileBottom
        '
        Me.pnFileBottom.AllowDrop = True
        Me.pnFileBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFileBottom.Appearance.Options.UseBackColor = True
        Me.pnFileBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFileBottom.Controls.Add(Me.cmdApriFile)
        Me.pnFileBottom.Controls.Add(Me.cmdCancFile)
        Me.pnFileBottom.Controls.Add(Me.cmdAggDocu)
        Me.pnFileBottom.Controls.Add(Me.lbBackColor3)
        Me.pnFileBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFileBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnFileBottom.Location = New System.Drawing.Point(0, 182)
        Me.pnFileBottom.Name = "pnFileBottom"
        Me.pnFileBottom.NTSActiveTrasparency = True
        Me.pnFileBottom.Size = New System.Drawing.Size(150, 38)
        Me.pnFileBottom.TabIndex = 2
        Me.pnFileBottom.Text = "SolnonexPanel1"
        '
        'cmdApriFile
        '
        Me.cmdApriFile.AllowDrop = True
        Me.cmdApriFile.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdApriFile.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdApriFile.Appearance.Options.UseBackColor = True
        Me.cmdApriFile.Appearance.Options.UseForeColor = True
        Me.cmdApriFile.Image = CType(resources.GetObject("cmdApriFile.Image"), System.Drawing.Image)
        Me.cmdApriFile.ImageText = ""
        Me.cmdApriFile.Location = New System.Drawing.Point(55, 1)
        Me.cmdApriFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApriFile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApriFile.Name = "cmdApriFile"
        Me.cmdApriFile.NTSContextMenu = Nothing
        Me.cmdApriFile.Size = New System.Drawing.Size(40, 36)
        Me.cmdApriFile.TabIndex = 20
        Me.cmdApriFile.ToolTip = "Apri"
        '
        'cmdCancFile
        '
        Me.cmdCancFile.AllowDrop = True
        Me.cmdCancFile.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdCancFile.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdCancFile.Appearance.Options.UseBackColor = True
        Me.cmdCancFile.Appearance.Options.UseForeColor = True
        Me.cmdCancFile.Image = CType(resources.GetObject("cmdCancFile.Image"), System.Drawing.Image)
        Me.cmdCancFile.ImageText = ""
        Me.cmdCancFile.Location = New System.Drawing.Point(1, 1)
        Me.cmdCancFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdCancFile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancFile.Name = "cmdCancFile"
        Me.cmdCancFile.NTSContextMenu = Nothing
        Me.cmdCancFile.Size = New System.Drawing.Size(40, 36)
        Me.cmdCancFile.TabIndex = 18
        Me.cmdCancFile.ToolTip = "Cancella collegamento"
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
        Me.cmdAggDocu.Location = New System.Drawing.Point(109, 1)
        Me.cmdAggDocu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAggDocu.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAggDocu.Name = "cmdAggDocu"
        Me.cmdAggDocu.NTSContextMenu = Nothing
        Me.cmdAggDocu.Size = New System.Drawing.Size(40, 36)
        Me.cmdAggDocu.TabIndex = 15
        Me.cmdAggDocu.ToolTip = "Aggiungi collegamento"
        '
        'lbBackColor3
        '
        Me.lbBackColor3.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackColor3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackColor3.Location = New System.Drawing.Point(0, 0)
        Me.lbBackColor3.Name = "lbBackColor3"
        Me.lbBackColor3.NTSDbField = ""
        Me.lbBackColor3.Size = New System.Drawing.Size(150, 38)
        Me.lbBackColor3.TabIndex = 19
        Me.lbBackColor3.Tooltip = ""
        Me.lbBackColor3.UseMnemonic = False
        '
        'NTSXXNEWT
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXNEWT"
        Me.Size = New System.Drawing.Size(600, 220)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoFill.ResumeLayout(False)
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoBottom.ResumeLayout(False)
        CType(Me.imgDocContrai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUserContrai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeft.ResumeLayout(False)
        CType(Me.pnUserFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUserFill.ResumeLayout(False)
        CType(Me.pnUserScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUserScroll.ResumeLayout(False)
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnUserBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUserBottom.ResumeLayout(False)
        CType(Me.pnRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRight.ResumeLayout(False)
        CType(Me.pnFileFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFileFill.ResumeLayout(False)
        CType(Me.pnFileScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFileScroll.ResumeLayout(False)
        CType(Me.grFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnFileBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFileBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
