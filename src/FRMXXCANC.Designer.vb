Partial Class FRMXXCANC
    Inherits SytaVan.FRM__CHIL

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXCANC))
        Me.pnCheck = New SytaVan.NTSPanel()
        Me.fmRimuovi = New SytaVan.NTSGroupBox()
        Me.cmdAvvia = New SytaVan.NTSButton()
        Me.ckRelazioni = New SytaVan.NTSCheckBox()
        Me.ckMessaggi = New SytaVan.NTSCheckBox()
        Me.ckPost = New SytaVan.NTSCheckBox()
        Me.ckCommenti = New SytaVan.NTSCheckBox()
        Me.pnGrid = New SytaVan.NTSPanel()
        Me.grUser = New SytaVan.NTSGrid()
        Me.grvUser = New SytaVan.NTSGridView()
        Me.xx_sel = New SytaVan.NTSGridColumn()
        Me.xx_user = New SytaVan.NTSGridColumn()
        Me.xx_nome = New SytaVan.NTSGridColumn()
        Me.xx_cognome = New SytaVan.NTSGridColumn()
        Me.xx_interno = New SytaVan.NTSGridColumn()
        Me.NtsBarManager1 = New SytaVan.NTSBarManager()
        Me.tlbMain = New SytaVan.NTSBar()
        Me.tlbSelTutto = New SytaVan.NTSBarButtonItem()
        Me.tlbDeSelTutto = New SytaVan.NTSBarButtonItem()
        Me.tlbAiuto = New SytaVan.NTSBarButtonItem()
        Me.tlbEsci = New SytaVan.NTSBarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.pnCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCheck.SuspendLayout()
        CType(Me.fmRimuovi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRimuovi.SuspendLayout()
        CType(Me.ckRelazioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMessaggi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckPost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckCommenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'pnCheck
        '
        Me.pnCheck.AllowDrop = True
        Me.pnCheck.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCheck.Appearance.Options.UseBackColor = True
        Me.pnCheck.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCheck.Controls.Add(Me.fmRimuovi)
        Me.pnCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnCheck.Location = New System.Drawing.Point(0, 437)
        Me.pnCheck.Name = "pnCheck"
        Me.pnCheck.NTSActiveTrasparency = True
        Me.pnCheck.Size = New System.Drawing.Size(418, 54)
        Me.pnCheck.TabIndex = 50
        '
        'fmRimuovi
        '
        Me.fmRimuovi.AllowDrop = True
        Me.fmRimuovi.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRimuovi.Appearance.Options.UseBackColor = True
        Me.fmRimuovi.Controls.Add(Me.cmdAvvia)
        Me.fmRimuovi.Controls.Add(Me.ckRelazioni)
        Me.fmRimuovi.Controls.Add(Me.ckMessaggi)
        Me.fmRimuovi.Controls.Add(Me.ckPost)
        Me.fmRimuovi.Controls.Add(Me.ckCommenti)
        Me.fmRimuovi.Dock = System.Windows.Forms.DockStyle.Top
        Me.fmRimuovi.Location = New System.Drawing.Point(0, 0)
        Me.fmRimuovi.Name = "fmRimuovi"
        Me.fmRimuovi.Size = New System.Drawing.Size(418, 53)
        Me.fmRimuovi.TabIndex = 1
        Me.fmRimuovi.Text = "Scegli cosa cancellare:"
        '
        'cmdAvvia
        '
        Me.cmdAvvia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAvvia.ImageText = ""
        Me.cmdAvvia.Location = New System.Drawing.Point(338, 23)
        Me.cmdAvvia.Name = "cmdAvvia"
        Me.cmdAvvia.NTSContextMenu = Nothing
        Me.cmdAvvia.Size = New System.Drawing.Size(75, 26)
        Me.cmdAvvia.TabIndex = 1
        Me.cmdAvvia.Text = "Cancella"
        '
        'ckRelazioni
        '
        Me.ckRelazioni.Location = New System.Drawing.Point(5, 26)
        Me.ckRelazioni.Name = "ckRelazioni"
        Me.ckRelazioni.NTSCheckValue = "S"
        Me.ckRelazioni.NTSUnCheckValue = "N"
        Me.ckRelazioni.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRelazioni.Properties.Appearance.Options.UseBackColor = True
        Me.ckRelazioni.Properties.AutoHeight = False
        Me.ckRelazioni.Properties.Caption = "Relazioni"
        Me.ckRelazioni.Size = New System.Drawing.Size(75, 20)
        Me.ckRelazioni.TabIndex = 0
        '
        'ckMessaggi
        '
        Me.ckMessaggi.Location = New System.Drawing.Point(248, 26)
        Me.ckMessaggi.Name = "ckMessaggi"
        Me.ckMessaggi.NTSCheckValue = "S"
        Me.ckMessaggi.NTSUnCheckValue = "N"
        Me.ckMessaggi.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckMessaggi.Properties.Appearance.Options.UseBackColor = True
        Me.ckMessaggi.Properties.AutoHeight = False
        Me.ckMessaggi.Properties.Caption = "Messaggi"
        Me.ckMessaggi.Size = New System.Drawing.Size(75, 20)
        Me.ckMessaggi.TabIndex = 0
        '
        'ckPost
        '
        Me.ckPost.Location = New System.Drawing.Point(86, 26)
        Me.ckPost.Name = "ckPost"
        Me.ckPost.NTSCheckValue = "S"
        Me.ckPost.NTSUnCheckValue = "N"
        Me.ckPost.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckPost.Properties.Appearance.Options.UseBackColor = True
        Me.ckPost.Properties.AutoHeight = False
        Me.ckPost.Properties.Caption = "Post"
        Me.ckPost.Size = New System.Drawing.Size(75, 20)
        Me.ckPost.TabIndex = 0
        '
        'ckCommenti
        '
        Me.ckCommenti.Location = New System.Drawing.Point(167, 26)
        Me.ckCommenti.Name = "ckCommenti"
        Me.ckCommenti.NTSCheckValue = "S"
        Me.ckCommenti.NTSUnCheckValue = "N"
        Me.ckCommenti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckCommenti.Properties.Appearance.Options.UseBackColor = True
        Me.ckCommenti.Properties.AutoHeight = False
        Me.ckCommenti.Properties.Caption = "Commenti"
        Me.ckCommenti.Size = New System.Drawing.Size(75, 20)
        Me.ckCommenti.TabIndex = 0
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGrid.Appearance.Options.UseBackColor = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grUser)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 30)
        Me.pnGrid.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnGrid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(418, 407)
        Me.pnGrid.TabIndex = 51
        '
        'grUser
        '
        Me.grUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grUser.EmbeddedNavigator.Name = ""
        Me.grUser.Location = New System.Drawing.Point(0, 0)
        Me.grUser.MainView = Me.grvUser
        Me.grUser.Name = "grUser"
        Me.grUser.Size = New System.Drawing.Size(418, 407)
        Me.grUser.TabIndex = 6
        Me.grUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUser})
        '
        'grvUser
        '
        Me.grvUser.ActiveFilterEnabled = False
        Me.grvUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_sel, Me.xx_user, Me.xx_nome, Me.xx_cognome, Me.xx_interno})
        Me.grvUser.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvUser.Enabled = False
        Me.grvUser.GridControl = Me.grUser
        Me.grvUser.GroupPanelText = "Per raggruppare: Tasto DX sulla colonna -> Group by this column *** Per totali parziali/generali: sul piede di gruppo della colonna tasto DX -> SUM "
        Me.grvUser.MinRowHeight = 14
        Me.grvUser.Name = "grvUser"
        Me.grvUser.NTSAllowDelete = False
        Me.grvUser.NTSAllowInsert = False
        Me.grvUser.NTSAllowUpdate = False
        Me.grvUser.NTSMenuContext = Nothing
        Me.grvUser.OptionsBehavior.Editable = False
        Me.grvUser.OptionsCustomization.AllowRowSizing = True
        Me.grvUser.OptionsFilter.AllowFilterEditor = False
        Me.grvUser.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvUser.OptionsNavigation.UseTabKey = False
        Me.grvUser.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvUser.OptionsView.ColumnAutoWidth = False
        Me.grvUser.OptionsView.EnableAppearanceEvenRow = True
        Me.grvUser.OptionsView.ShowGroupPanel = False
        Me.grvUser.RowHeight = 16
        '
        'xx_sel
        '
        Me.xx_sel.AppearanceCell.Options.UseBackColor = True
        Me.xx_sel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_sel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_sel.Caption = "Sel."
        Me.xx_sel.Enabled = True
        Me.xx_sel.FieldName = "xx_sel"
        Me.xx_sel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_sel.Name = "xx_sel"
        Me.xx_sel.NTSRepositoryComboBox = Nothing
        Me.xx_sel.NTSRepositoryItemCheck = Nothing
        Me.xx_sel.NTSRepositoryItemMemo = Nothing
        Me.xx_sel.NTSRepositoryItemText = Nothing
        Me.xx_sel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.xx_sel.Visible = True
        Me.xx_sel.VisibleIndex = 0
        '
        'xx_user
        '
        Me.xx_user.AppearanceCell.Options.UseBackColor = True
        Me.xx_user.AppearanceCell.Options.UseTextOptions = True
        Me.xx_user.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_user.Caption = "Utente"
        Me.xx_user.Enabled = True
        Me.xx_user.FieldName = "xx_user"
        Me.xx_user.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_user.Name = "xx_user"
        Me.xx_user.NTSRepositoryComboBox = Nothing
        Me.xx_user.NTSRepositoryItemCheck = Nothing
        Me.xx_user.NTSRepositoryItemMemo = Nothing
        Me.xx_user.NTSRepositoryItemText = Nothing
        Me.xx_user.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.xx_user.Visible = True
        Me.xx_user.VisibleIndex = 1
        Me.xx_user.Width = 105
        '
        'xx_nome
        '
        Me.xx_nome.AppearanceCell.Options.UseBackColor = True
        Me.xx_nome.AppearanceCell.Options.UseTextOptions = True
        Me.xx_nome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_nome.Caption = "Nome"
        Me.xx_nome.Enabled = True
        Me.xx_nome.FieldName = "xx_nome"
        Me.xx_nome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_nome.Name = "xx_nome"
        Me.xx_nome.NTSRepositoryComboBox = Nothing
        Me.xx_nome.NTSRepositoryItemCheck = Nothing
        Me.xx_nome.NTSRepositoryItemMemo = Nothing
        Me.xx_nome.NTSRepositoryItemText = Nothing
        Me.xx_nome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.xx_nome.Visible = True
        Me.xx_nome.VisibleIndex = 3
        Me.xx_nome.Width = 58
        '
        'xx_cognome
        '
        Me.xx_cognome.AppearanceCell.Options.UseBackColor = True
        Me.xx_cognome.AppearanceCell.Options.UseTextOptions = True
        Me.xx_cognome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_cognome.Caption = "Cognome"
        Me.xx_cognome.Enabled = True
        Me.xx_cognome.FieldName = "xx_cognome"
        Me.xx_cognome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_cognome.Name = "xx_cognome"
        Me.xx_cognome.NTSRepositoryComboBox = Nothing
        Me.xx_cognome.NTSRepositoryItemCheck = Nothing
        Me.xx_cognome.NTSRepositoryItemMemo = Nothing
        Me.xx_cognome.NTSRepositoryItemText = Nothing
        Me.xx_cognome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.xx_cognome.Visible = True
        Me.xx_cognome.VisibleIndex = 2
        Me.xx_cognome.Width = 46
        '
        'xx_interno
        '
        Me.xx_interno.AppearanceCell.Options.UseBackColor = True
        Me.xx_interno.AppearanceCell.Options.UseTextOptions = True
        Me.xx_interno.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_interno.Caption = "Interno"
        Me.xx_interno.Enabled = True
        Me.xx_interno.FieldName = "xx_interno"
        Me.xx_interno.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_interno.Name = "xx_interno"
        Me.xx_interno.NTSRepositoryComboBox = Nothing
        Me.xx_interno.NTSRepositoryItemCheck = Nothing
        Me.xx_interno.NTSRepositoryItemMemo = Nothing
        Me.xx_interno.NTSRepositoryItemText = Nothing
        Me.xx_interno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.xx_interno.Visible = True
        Me.xx_interno.VisibleIndex = 4
        Me.xx_interno.Width = 91
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbSelTutto, Me.tlbDeSelTutto, Me.tlbAiuto, Me.tlbEsci})
        Me.NtsBarManager1.MaxItemId = 4
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelTutto), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDeSelTutto), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAiuto, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbSelTutto
        '
        Me.tlbSelTutto.Caption = "Seleziona tutto"
        Me.tlbSelTutto.Glyph = CType(resources.GetObject("tlbSelTutto.Glyph"), System.Drawing.Image)
        Me.tlbSelTutto.Id = 0
        Me.tlbSelTutto.Name = "tlbSelTutto"
        Me.tlbSelTutto.Visible = True
        '
        'tlbDeSelTutto
        '
        Me.tlbDeSelTutto.Caption = "Deseleziona tutto"
        Me.tlbDeSelTutto.Glyph = CType(resources.GetObject("tlbDeSelTutto.Glyph"), System.Drawing.Image)
        Me.tlbDeSelTutto.Id = 1
        Me.tlbDeSelTutto.Name = "tlbDeSelTutto"
        Me.tlbDeSelTutto.Visible = True
        '
        'tlbAiuto
        '
        Me.tlbAiuto.Caption = "Aiuto"
        Me.tlbAiuto.Glyph = CType(resources.GetObject("tlbAiuto.Glyph"), System.Drawing.Image)
        Me.tlbAiuto.Id = 2
        Me.tlbAiuto.Name = "tlbAiuto"
        Me.tlbAiuto.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.Id = 3
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'FRMXXCANC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(418, 491)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnCheck)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.MinimizeBox = False
        Me.Name = "FRMXXCANC"
        Me.NTSLastControlFocussed = Me.grUser
        Me.Text = "CANCELLAZIONE DATI UTENTI SOCIAL"
        CType(Me.pnCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCheck.ResumeLayout(False)
        CType(Me.fmRimuovi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRimuovi.ResumeLayout(False)
        Me.fmRimuovi.PerformLayout()
        CType(Me.ckRelazioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMessaggi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckPost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckCommenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnCheck As SytaVan.NTSPanel
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents grUser As SytaVan.NTSGrid
    Public WithEvents grvUser As SytaVan.NTSGridView
    Public WithEvents xx_user As SytaVan.NTSGridColumn
    Public WithEvents xx_nome As SytaVan.NTSGridColumn
    Public WithEvents xx_cognome As SytaVan.NTSGridColumn
    Public WithEvents xx_interno As SytaVan.NTSGridColumn
    Public WithEvents GridColumn1_827_5 As SytaVan.NTSGridColumn
    Public WithEvents xx_sel As SytaVan.NTSGridColumn
    Public WithEvents fmRimuovi As SytaVan.NTSGroupBox
    Public WithEvents cmdAvvia As SytaVan.NTSButton
    Public WithEvents ckRelazioni As SytaVan.NTSCheckBox
    Public WithEvents ckMessaggi As SytaVan.NTSCheckBox
    Public WithEvents ckPost As SytaVan.NTSCheckBox
    Public WithEvents ckCommenti As SytaVan.NTSCheckBox
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents tlbSelTutto As SytaVan.NTSBarButtonItem
    Public WithEvents tlbDeSelTutto As SytaVan.NTSBarButtonItem
    Public WithEvents tlbAiuto As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
End Class
