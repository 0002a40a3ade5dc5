Partial Class FRMXXNEWU
    Inherits SytaVan.FRM__CHIL

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim components As System.ComponentModel.IContainer

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnGridNoSocial As SytaVan.NTSPanel
    Public WithEvents pnTopGridNoSocial As SytaVan.NTSPanel
    Public WithEvents pnGridSocial As SytaVan.NTSPanel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents grvNoSocial As SytaVan.NTSGridView
    Public WithEvents pnTopGridSocial As SytaVan.NTSPanel
    Public WithEvents grNoSocial As SytaVan.NTSGrid
    Public WithEvents grSocial As SytaVan.NTSGrid
    Public WithEvents grvSocial As SytaVan.NTSGridView
    Public WithEvents lbNoSocial As SytaVan.NTSLabel
    Public WithEvents lbSocial As SytaVan.NTSLabel
    Public WithEvents lbNuovoUser As SytaVan.NTSLabel
    Public WithEvents lbDesConto As SytaVan.NTSLabel
    Public WithEvents opEsterno As SytaVan.NTSRadioButton
    Public WithEvents edConto As SytaVan.NTSTextBoxNum
    Public WithEvents opInterno As SytaVan.NTSRadioButton
    Public WithEvents xx_sel As SytaVan.NTSGridColumn
    Public WithEvents og_titolo As SytaVan.NTSGridColumn
    Public WithEvents og_descont As SytaVan.NTSGridColumn
    Public WithEvents og_descont2 As SytaVan.NTSGridColumn
    Public WithEvents og_codruaz As SytaVan.NTSGridColumn
    Public WithEvents xx_codruaz As SytaVan.NTSGridColumn
    Public WithEvents og_email As SytaVan.NTSGridColumn
    Public WithEvents ogs_titolo As SytaVan.NTSGridColumn
    Public WithEvents ogs_descont As SytaVan.NTSGridColumn
    Public WithEvents ogs_descont2 As SytaVan.NTSGridColumn
    Public WithEvents ogs_codruaz As SytaVan.NTSGridColumn
    Public WithEvents xxs_codruaz As SytaVan.NTSGridColumn
    Public WithEvents ogs_email As SytaVan.NTSGridColumn
    Public WithEvents ogs_coperat As SytaVan.NTSGridColumn
    Public WithEvents og_coperat As SytaVan.NTSGridColumn
    Public WithEvents tlbMain As SytaVan.NTSBarManager
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbRecordRipristina As SytaVan.NTSBarButtonItem
    Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRecordSalva As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRecordCancella As SytaVan.NTSBarButtonItem
    Public WithEvents tlbZoom As SytaVan.NTSBarButtonItem
    Public WithEvents tlbGenera As SytaVan.NTSBarButtonItem

#Region " InitializeComponent "
    Public Overridable Sub InitializeComponent()
        components = New System.ComponentModel.Container

        Dim resources As System.ComponentModel.ComponentResourceManager

        resources = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXNEWU))

        Me.pnAll = New SytaVan.NTSPanel
        Me.pnGridNoSocial = New SytaVan.NTSPanel
        Me.grNoSocial = New SytaVan.NTSGrid
        Me.grvNoSocial = New SytaVan.NTSGridView
        Me.xx_sel = New SytaVan.NTSGridColumn
        Me.og_titolo = New SytaVan.NTSGridColumn
        Me.og_descont = New SytaVan.NTSGridColumn
        Me.og_descont2 = New SytaVan.NTSGridColumn
        Me.og_codruaz = New SytaVan.NTSGridColumn
        Me.xx_codruaz = New SytaVan.NTSGridColumn
        Me.og_email = New SytaVan.NTSGridColumn
        Me.og_coperat = New SytaVan.NTSGridColumn
        Me.pnTopGridNoSocial = New SytaVan.NTSPanel
        Me.lbNoSocial = New SytaVan.NTSLabel
        Me.pnGridSocial = New SytaVan.NTSPanel
        Me.grSocial = New SytaVan.NTSGrid
        Me.grvSocial = New SytaVan.NTSGridView
        Me.ogs_titolo = New SytaVan.NTSGridColumn
        Me.ogs_descont = New SytaVan.NTSGridColumn
        Me.ogs_descont2 = New SytaVan.NTSGridColumn
        Me.ogs_codruaz = New SytaVan.NTSGridColumn
        Me.xxs_codruaz = New SytaVan.NTSGridColumn
        Me.ogs_email = New SytaVan.NTSGridColumn
        Me.ogs_coperat = New SytaVan.NTSGridColumn
        Me.pnTopGridSocial = New SytaVan.NTSPanel
        Me.lbSocial = New SytaVan.NTSLabel
        Me.pnTop = New SytaVan.NTSPanel
        Me.lbDesConto = New SytaVan.NTSLabel
        Me.edConto = New SytaVan.NTSTextBoxNum
        Me.opEsterno = New SytaVan.NTSRadioButton
        Me.opInterno = New SytaVan.NTSRadioButton
        Me.lbNuovoUser = New SytaVan.NTSLabel
        Me.tlbMain = New SytaVan.NTSBarManager
        Me.NtsBar1 = New SytaVan.NTSBar
        Me.tlbRecordSalva = New SytaVan.NTSBarButtonItem
        Me.tlbRecordRipristina = New SytaVan.NTSBarButtonItem
        Me.tlbRecordCancella = New SytaVan.NTSBarButtonItem
        Me.tlbZoom = New SytaVan.NTSBarButtonItem
        Me.tlbGenera = New SytaVan.NTSBarButtonItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnGridNoSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGridNoSocial.SuspendLayout()
        CType(Me.grNoSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNoSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTopGridNoSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTopGridNoSocial.SuspendLayout()
        CType(Me.pnGridSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGridSocial.SuspendLayout()
        CType(Me.grSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTopGridSocial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTopGridSocial.SuspendLayout()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opEsterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opInterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbMain, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnGridNoSocial)
        Me.pnAll.Controls.Add(Me.pnGridSocial)
        Me.pnAll.Controls.Add(Me.pnTop)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 30)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(772, 486)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnGridNoSocial
        '
        Me.pnGridNoSocial.AllowDrop = True
        Me.pnGridNoSocial.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGridNoSocial.Appearance.Options.UseBackColor = True
        Me.pnGridNoSocial.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGridNoSocial.Controls.Add(Me.grNoSocial)
        Me.pnGridNoSocial.Controls.Add(Me.pnTopGridNoSocial)
        Me.pnGridNoSocial.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGridNoSocial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGridNoSocial.Location = New System.Drawing.Point(0, 28)
        Me.pnGridNoSocial.Name = "pnGridNoSocial"
        Me.pnGridNoSocial.NTSActiveTrasparency = True
        Me.pnGridNoSocial.Size = New System.Drawing.Size(772, 198)
        Me.pnGridNoSocial.TabIndex = 3
        Me.pnGridNoSocial.Text = "NtsPanel1"
        '
        'grNoSocial
        '
        Me.grNoSocial.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grNoSocial.EmbeddedNavigator
        '
        Me.grNoSocial.EmbeddedNavigator.Name = ""
        Me.grNoSocial.Location = New System.Drawing.Point(0, 20)
        Me.grNoSocial.MainView = Me.grvNoSocial
        Me.grNoSocial.Name = "grNoSocial"
        Me.grNoSocial.Size = New System.Drawing.Size(772, 178)
        Me.grNoSocial.TabIndex = 2
        Me.grNoSocial.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNoSocial})
        '
        'grvNoSocial
        '
        Me.grvNoSocial.ActiveFilterEnabled = False
        Me.grvNoSocial.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_sel, Me.og_titolo, Me.og_descont, Me.og_descont2, Me.og_codruaz, Me.xx_codruaz, Me.og_email, Me.og_coperat})
        Me.grvNoSocial.Enabled = True
        Me.grvNoSocial.GridControl = Me.grNoSocial
        Me.grvNoSocial.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded
        Me.grvNoSocial.MinRowHeight = 14
        Me.grvNoSocial.Name = "grvNoSocial"
        Me.grvNoSocial.NTSAllowDelete = True
        Me.grvNoSocial.NTSAllowInsert = True
        Me.grvNoSocial.NTSAllowUpdate = True
        Me.grvNoSocial.NTSMenuContext = Nothing
        Me.grvNoSocial.OptionsCustomization.AllowRowSizing = True
        Me.grvNoSocial.OptionsFilter.AllowFilterEditor = False
        Me.grvNoSocial.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvNoSocial.OptionsNavigation.UseTabKey = False
        Me.grvNoSocial.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvNoSocial.OptionsView.ColumnAutoWidth = False
        Me.grvNoSocial.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvNoSocial.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvNoSocial.OptionsView.ShowGroupPanel = False
        Me.grvNoSocial.RowHeight = 14
        '
        'xx_sel
        '
        Me.xx_sel.AppearanceCell.Options.UseBackColor = True
        Me.xx_sel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_sel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_sel.Caption = "Sel."
        Me.xx_sel.Enabled = True
        Me.xx_sel.FieldName = "xx_sel"
        Me.xx_sel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_sel.Name = "xx_sel"
        Me.xx_sel.NTSRepositoryComboBox = Nothing
        Me.xx_sel.NTSRepositoryItemCheck = Nothing
        Me.xx_sel.NTSRepositoryItemMemo = Nothing
        Me.xx_sel.NTSRepositoryItemText = Nothing
        Me.xx_sel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_sel.OptionsFilter.AllowFilter = False
        Me.xx_sel.Visible = True
        Me.xx_sel.VisibleIndex = 0
        '
        'og_titolo
        '
        Me.og_titolo.AppearanceCell.Options.UseBackColor = True
        Me.og_titolo.AppearanceCell.Options.UseTextOptions = True
        Me.og_titolo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_titolo.Caption = "Titolo"
        Me.og_titolo.Enabled = True
        Me.og_titolo.FieldName = "og_titolo"
        Me.og_titolo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_titolo.Name = "og_titolo"
        Me.og_titolo.NTSRepositoryComboBox = Nothing
        Me.og_titolo.NTSRepositoryItemCheck = Nothing
        Me.og_titolo.NTSRepositoryItemMemo = Nothing
        Me.og_titolo.NTSRepositoryItemText = Nothing
        Me.og_titolo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_titolo.OptionsFilter.AllowFilter = False
        Me.og_titolo.Visible = True
        Me.og_titolo.VisibleIndex = 1
        '
        'og_descont
        '
        Me.og_descont.AppearanceCell.Options.UseBackColor = True
        Me.og_descont.AppearanceCell.Options.UseTextOptions = True
        Me.og_descont.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_descont.Caption = "Cognome"
        Me.og_descont.Enabled = True
        Me.og_descont.FieldName = "og_descont"
        Me.og_descont.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_descont.Name = "og_descont"
        Me.og_descont.NTSRepositoryComboBox = Nothing
        Me.og_descont.NTSRepositoryItemCheck = Nothing
        Me.og_descont.NTSRepositoryItemMemo = Nothing
        Me.og_descont.NTSRepositoryItemText = Nothing
        Me.og_descont.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_descont.OptionsFilter.AllowFilter = False
        Me.og_descont.Visible = True
        Me.og_descont.VisibleIndex = 2
        '
        'og_descont2
        '
        Me.og_descont2.AppearanceCell.Options.UseBackColor = True
        Me.og_descont2.AppearanceCell.Options.UseTextOptions = True
        Me.og_descont2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_descont2.Caption = "Nome"
        Me.og_descont2.Enabled = True
        Me.og_descont2.FieldName = "og_descont2"
        Me.og_descont2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_descont2.Name = "og_descont2"
        Me.og_descont2.NTSRepositoryComboBox = Nothing
        Me.og_descont2.NTSRepositoryItemCheck = Nothing
        Me.og_descont2.NTSRepositoryItemMemo = Nothing
        Me.og_descont2.NTSRepositoryItemText = Nothing
        Me.og_descont2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_descont2.OptionsFilter.AllowFilter = False
        Me.og_descont2.Visible = True
        Me.og_descont2.VisibleIndex = 3
        '
        'og_codruaz
        '
        Me.og_codruaz.AppearanceCell.Options.UseBackColor = True
        Me.og_codruaz.AppearanceCell.Options.UseTextOptions = True
        Me.og_codruaz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_codruaz.Caption = "Ruolo"
        Me.og_codruaz.Enabled = True
        Me.og_codruaz.FieldName = "og_codruaz"
        Me.og_codruaz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_codruaz.Name = "og_codruaz"
        Me.og_codruaz.NTSRepositoryComboBox = Nothing
        Me.og_codruaz.NTSRepositoryItemCheck = Nothing
        Me.og_codruaz.NTSRepositoryItemMemo = Nothing
        Me.og_codruaz.NTSRepositoryItemText = Nothing
        Me.og_codruaz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_codruaz.OptionsFilter.AllowFilter = False
        Me.og_codruaz.Visible = True
        Me.og_codruaz.VisibleIndex = 4
        '
        'xx_codruaz
        '
        Me.xx_codruaz.AppearanceCell.Options.UseBackColor = True
        Me.xx_codruaz.AppearanceCell.Options.UseTextOptions = True
        Me.xx_codruaz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_codruaz.Caption = "Descr. Ruolo"
        Me.xx_codruaz.Enabled = False
        Me.xx_codruaz.FieldName = "xx_codruaz"
        Me.xx_codruaz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_codruaz.Name = "xx_codruaz"
        Me.xx_codruaz.NTSRepositoryComboBox = Nothing
        Me.xx_codruaz.NTSRepositoryItemCheck = Nothing
        Me.xx_codruaz.NTSRepositoryItemMemo = Nothing
        Me.xx_codruaz.NTSRepositoryItemText = Nothing
        Me.xx_codruaz.OptionsColumn.AllowEdit = False
        Me.xx_codruaz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_codruaz.OptionsColumn.ReadOnly = True
        Me.xx_codruaz.OptionsFilter.AllowFilter = False
        Me.xx_codruaz.Visible = True
        Me.xx_codruaz.VisibleIndex = 5
        '
        'og_email
        '
        Me.og_email.AppearanceCell.Options.UseBackColor = True
        Me.og_email.AppearanceCell.Options.UseTextOptions = True
        Me.og_email.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_email.Caption = "E-mail"
        Me.og_email.Enabled = True
        Me.og_email.FieldName = "og_email"
        Me.og_email.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_email.Name = "og_email"
        Me.og_email.NTSRepositoryComboBox = Nothing
        Me.og_email.NTSRepositoryItemCheck = Nothing
        Me.og_email.NTSRepositoryItemMemo = Nothing
        Me.og_email.NTSRepositoryItemText = Nothing
        Me.og_email.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_email.OptionsFilter.AllowFilter = False
        Me.og_email.Visible = True
        Me.og_email.VisibleIndex = 6
        '
        'og_coperat
        '
        Me.og_coperat.AppearanceCell.Options.UseBackColor = True
        Me.og_coperat.AppearanceCell.Options.UseTextOptions = True
        Me.og_coperat.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.og_coperat.Caption = "Operatore"
        Me.og_coperat.Enabled = True
        Me.og_coperat.FieldName = "og_coperat"
        Me.og_coperat.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.og_coperat.Name = "og_coperat"
        Me.og_coperat.NTSRepositoryComboBox = Nothing
        Me.og_coperat.NTSRepositoryItemCheck = Nothing
        Me.og_coperat.NTSRepositoryItemMemo = Nothing
        Me.og_coperat.NTSRepositoryItemText = Nothing
        Me.og_coperat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.og_coperat.OptionsFilter.AllowFilter = False
        Me.og_coperat.Visible = True
        Me.og_coperat.VisibleIndex = 7
        '
        'pnTopGridNoSocial
        '
        Me.pnTopGridNoSocial.AllowDrop = True
        Me.pnTopGridNoSocial.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTopGridNoSocial.Appearance.Options.UseBackColor = True
        Me.pnTopGridNoSocial.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTopGridNoSocial.Controls.Add(Me.lbNoSocial)
        Me.pnTopGridNoSocial.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTopGridNoSocial.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopGridNoSocial.Location = New System.Drawing.Point(0, 0)
        Me.pnTopGridNoSocial.Name = "pnTopGridNoSocial"
        Me.pnTopGridNoSocial.NTSActiveTrasparency = True
        Me.pnTopGridNoSocial.Size = New System.Drawing.Size(772, 20)
        Me.pnTopGridNoSocial.TabIndex = 1
        Me.pnTopGridNoSocial.Text = "NtsPanel1"
        '
        'lbNoSocial
        '
        Me.lbNoSocial.AutoSize = True
        Me.lbNoSocial.BackColor = System.Drawing.Color.Transparent
        Me.lbNoSocial.Location = New System.Drawing.Point(3, 3)
        Me.lbNoSocial.Name = "lbNoSocial"
        Me.lbNoSocial.NTSDbField = ""
        Me.lbNoSocial.Size = New System.Drawing.Size(323, 13)
        Me.lbNoSocial.TabIndex = 0
        Me.lbNoSocial.Text = "Persone dell'organizzazione non ancora definite come utenti Social"
        Me.lbNoSocial.Tooltip = ""
        Me.lbNoSocial.UseMnemonic = False
        '
        'pnGridSocial
        '
        Me.pnGridSocial.AllowDrop = True
        Me.pnGridSocial.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGridSocial.Appearance.Options.UseBackColor = True
        Me.pnGridSocial.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGridSocial.Controls.Add(Me.grSocial)
        Me.pnGridSocial.Controls.Add(Me.pnTopGridSocial)
        Me.pnGridSocial.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGridSocial.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnGridSocial.Location = New System.Drawing.Point(0, 226)
        Me.pnGridSocial.Name = "pnGridSocial"
        Me.pnGridSocial.NTSActiveTrasparency = True
        Me.pnGridSocial.Size = New System.Drawing.Size(772, 260)
        Me.pnGridSocial.TabIndex = 1
        Me.pnGridSocial.Text = "NtsPanel1"
        '
        'grSocial
        '
        Me.grSocial.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grSocial.EmbeddedNavigator
        '
        Me.grSocial.EmbeddedNavigator.Name = ""
        Me.grSocial.Location = New System.Drawing.Point(0, 22)
        Me.grSocial.MainView = Me.grvSocial
        Me.grSocial.Name = "grSocial"
        Me.grSocial.Size = New System.Drawing.Size(772, 238)
        Me.grSocial.TabIndex = 3
        Me.grSocial.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSocial})
        '
        'grvSocial
        '
        Me.grvSocial.ActiveFilterEnabled = False
        Me.grvSocial.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ogs_titolo, Me.ogs_descont, Me.ogs_descont2, Me.ogs_codruaz, Me.xxs_codruaz, Me.ogs_email, Me.ogs_coperat})
        Me.grvSocial.Enabled = False
        Me.grvSocial.GridControl = Me.grSocial
        Me.grvSocial.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded
        Me.grvSocial.MinRowHeight = 14
        Me.grvSocial.Name = "grvSocial"
        Me.grvSocial.NTSAllowDelete = True
        Me.grvSocial.NTSAllowInsert = True
        Me.grvSocial.NTSAllowUpdate = True
        Me.grvSocial.NTSMenuContext = Nothing
        Me.grvSocial.OptionsBehavior.Editable = False
        Me.grvSocial.OptionsCustomization.AllowRowSizing = True
        Me.grvSocial.OptionsFilter.AllowFilterEditor = False
        Me.grvSocial.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvSocial.OptionsNavigation.UseTabKey = False
        Me.grvSocial.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvSocial.OptionsView.ColumnAutoWidth = False
        Me.grvSocial.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvSocial.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvSocial.OptionsView.ShowGroupPanel = False
        Me.grvSocial.RowHeight = 14
        '
        'ogs_titolo
        '
        Me.ogs_titolo.AppearanceCell.Options.UseBackColor = True
        Me.ogs_titolo.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_titolo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_titolo.Caption = "Titolo"
        Me.ogs_titolo.Enabled = True
        Me.ogs_titolo.FieldName = "ogs_titolo"
        Me.ogs_titolo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_titolo.Name = "ogs_titolo"
        Me.ogs_titolo.NTSRepositoryComboBox = Nothing
        Me.ogs_titolo.NTSRepositoryItemCheck = Nothing
        Me.ogs_titolo.NTSRepositoryItemMemo = Nothing
        Me.ogs_titolo.NTSRepositoryItemText = Nothing
        Me.ogs_titolo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_titolo.OptionsFilter.AllowFilter = False
        Me.ogs_titolo.Visible = True
        Me.ogs_titolo.VisibleIndex = 0
        '
        'ogs_descont
        '
        Me.ogs_descont.AppearanceCell.Options.UseBackColor = True
        Me.ogs_descont.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_descont.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_descont.Caption = "Cognome"
        Me.ogs_descont.Enabled = True
        Me.ogs_descont.FieldName = "ogs_descont"
        Me.ogs_descont.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_descont.Name = "ogs_descont"
        Me.ogs_descont.NTSRepositoryComboBox = Nothing
        Me.ogs_descont.NTSRepositoryItemCheck = Nothing
        Me.ogs_descont.NTSRepositoryItemMemo = Nothing
        Me.ogs_descont.NTSRepositoryItemText = Nothing
        Me.ogs_descont.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_descont.OptionsFilter.AllowFilter = False
        Me.ogs_descont.Visible = True
        Me.ogs_descont.VisibleIndex = 1
        '
        'ogs_descont2
        '
        Me.ogs_descont2.AppearanceCell.Options.UseBackColor = True
        Me.ogs_descont2.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_descont2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_descont2.Caption = "Nome"
        Me.ogs_descont2.Enabled = True
        Me.ogs_descont2.FieldName = "ogs_descont2"
        Me.ogs_descont2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_descont2.Name = "ogs_descont2"
        Me.ogs_descont2.NTSRepositoryComboBox = Nothing
        Me.ogs_descont2.NTSRepositoryItemCheck = Nothing
        Me.ogs_descont2.NTSRepositoryItemMemo = Nothing
        Me.ogs_descont2.NTSRepositoryItemText = Nothing
        Me.ogs_descont2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_descont2.OptionsFilter.AllowFilter = False
        Me.ogs_descont2.Visible = True
        Me.ogs_descont2.VisibleIndex = 2
        '
        'ogs_codruaz
        '
        Me.ogs_codruaz.AppearanceCell.Options.UseBackColor = True
        Me.ogs_codruaz.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_codruaz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_codruaz.Caption = "Ruolo"
        Me.ogs_codruaz.Enabled = True
        Me.ogs_codruaz.FieldName = "ogs_codruaz"
        Me.ogs_codruaz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_codruaz.Name = "ogs_codruaz"
        Me.ogs_codruaz.NTSRepositoryComboBox = Nothing
        Me.ogs_codruaz.NTSRepositoryItemCheck = Nothing
        Me.ogs_codruaz.NTSRepositoryItemMemo = Nothing
        Me.ogs_codruaz.NTSRepositoryItemText = Nothing
        Me.ogs_codruaz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_codruaz.OptionsFilter.AllowFilter = False
        Me.ogs_codruaz.Visible = True
        Me.ogs_codruaz.VisibleIndex = 3
        '
        'xxs_codruaz
        '
        Me.xxs_codruaz.AppearanceCell.Options.UseBackColor = True
        Me.xxs_codruaz.AppearanceCell.Options.UseTextOptions = True
        Me.xxs_codruaz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxs_codruaz.Caption = "Descr. Ruolo"
        Me.xxs_codruaz.Enabled = False
        Me.xxs_codruaz.FieldName = "xxs_codruaz"
        Me.xxs_codruaz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxs_codruaz.Name = "xxs_codruaz"
        Me.xxs_codruaz.NTSRepositoryComboBox = Nothing
        Me.xxs_codruaz.NTSRepositoryItemCheck = Nothing
        Me.xxs_codruaz.NTSRepositoryItemMemo = Nothing
        Me.xxs_codruaz.NTSRepositoryItemText = Nothing
        Me.xxs_codruaz.OptionsColumn.AllowEdit = False
        Me.xxs_codruaz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xxs_codruaz.OptionsColumn.ReadOnly = True
        Me.xxs_codruaz.OptionsFilter.AllowFilter = False
        Me.xxs_codruaz.Visible = True
        Me.xxs_codruaz.VisibleIndex = 4
        '
        'ogs_email
        '
        Me.ogs_email.AppearanceCell.Options.UseBackColor = True
        Me.ogs_email.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_email.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_email.Caption = "Email"
        Me.ogs_email.Enabled = True
        Me.ogs_email.FieldName = "ogs_email"
        Me.ogs_email.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_email.Name = "ogs_email"
        Me.ogs_email.NTSRepositoryComboBox = Nothing
        Me.ogs_email.NTSRepositoryItemCheck = Nothing
        Me.ogs_email.NTSRepositoryItemMemo = Nothing
        Me.ogs_email.NTSRepositoryItemText = Nothing
        Me.ogs_email.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_email.OptionsFilter.AllowFilter = False
        Me.ogs_email.Visible = True
        Me.ogs_email.VisibleIndex = 5
        '
        'ogs_coperat
        '
        Me.ogs_coperat.AppearanceCell.Options.UseBackColor = True
        Me.ogs_coperat.AppearanceCell.Options.UseTextOptions = True
        Me.ogs_coperat.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ogs_coperat.Caption = "Operatore"
        Me.ogs_coperat.Enabled = True
        Me.ogs_coperat.FieldName = "ogs_coperat"
        Me.ogs_coperat.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ogs_coperat.Name = "ogs_coperat"
        Me.ogs_coperat.NTSRepositoryComboBox = Nothing
        Me.ogs_coperat.NTSRepositoryItemCheck = Nothing
        Me.ogs_coperat.NTSRepositoryItemMemo = Nothing
        Me.ogs_coperat.NTSRepositoryItemText = Nothing
        Me.ogs_coperat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ogs_coperat.OptionsFilter.AllowFilter = False
        Me.ogs_coperat.Visible = True
        Me.ogs_coperat.VisibleIndex = 6
        '
        'pnTopGridSocial
        '
        Me.pnTopGridSocial.AllowDrop = True
        Me.pnTopGridSocial.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTopGridSocial.Appearance.Options.UseBackColor = True
        Me.pnTopGridSocial.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTopGridSocial.Controls.Add(Me.lbSocial)
        Me.pnTopGridSocial.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTopGridSocial.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopGridSocial.Location = New System.Drawing.Point(0, 0)
        Me.pnTopGridSocial.Name = "pnTopGridSocial"
        Me.pnTopGridSocial.NTSActiveTrasparency = True
        Me.pnTopGridSocial.Size = New System.Drawing.Size(772, 22)
        Me.pnTopGridSocial.TabIndex = 2
        Me.pnTopGridSocial.Text = "NtsPanel1"
        '
        'lbSocial
        '
        Me.lbSocial.AutoSize = True
        Me.lbSocial.BackColor = System.Drawing.Color.Transparent
        Me.lbSocial.Location = New System.Drawing.Point(3, 3)
        Me.lbSocial.Name = "lbSocial"
        Me.lbSocial.NTSDbField = ""
        Me.lbSocial.Size = New System.Drawing.Size(235, 13)
        Me.lbSocial.TabIndex = 1
        Me.lbSocial.Text = "Utenti già abilitati all'uso delle funzionalità Social"
        Me.lbSocial.Tooltip = ""
        Me.lbSocial.UseMnemonic = False
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbDesConto)
        Me.pnTop.Controls.Add(Me.edConto)
        Me.pnTop.Controls.Add(Me.opEsterno)
        Me.pnTop.Controls.Add(Me.opInterno)
        Me.pnTop.Controls.Add(Me.lbNuovoUser)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(772, 28)
        Me.pnTop.TabIndex = 0
        Me.pnTop.Text = "NtsPanel1"
        '
        'lbDesConto
        '
        Me.lbDesConto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDesConto.BackColor = System.Drawing.Color.Transparent
        Me.lbDesConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesConto.Location = New System.Drawing.Point(487, 2)
        Me.lbDesConto.Name = "lbDesConto"
        Me.lbDesConto.NTSDbField = ""
        Me.lbDesConto.Size = New System.Drawing.Size(282, 24)
        Me.lbDesConto.TabIndex = 5
        Me.lbDesConto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbDesConto.Tooltip = ""
        Me.lbDesConto.UseMnemonic = False
        '
        'edConto
        '
        Me.edConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConto.EditValue = "0"
        Me.edConto.Location = New System.Drawing.Point(385, 2)
        Me.edConto.Name = "edConto"
        Me.edConto.NTSDbField = ""
        Me.edConto.NTSFormat = "0"
        Me.edConto.NTSForzaVisZoom = False
        Me.edConto.NTSOldValue = ""
        Me.edConto.Properties.Appearance.Options.UseTextOptions = True
        Me.edConto.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edConto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edConto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edConto.Properties.AutoHeight = False
        Me.edConto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConto.Properties.MaxLength = 65536
        Me.edConto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConto.Size = New System.Drawing.Size(100, 24)
        Me.edConto.TabIndex = 4
        '
        'opEsterno
        '
        Me.opEsterno.Cursor = System.Windows.Forms.Cursors.Default
        Me.opEsterno.Location = New System.Drawing.Point(273, 5)
        Me.opEsterno.Name = "opEsterno"
        Me.opEsterno.NTSCheckValue = "S"
        Me.opEsterno.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opEsterno.Properties.Appearance.Options.UseBackColor = True
        Me.opEsterno.Properties.AutoHeight = False
        Me.opEsterno.Properties.Caption = "cliente\fornitore"
        Me.opEsterno.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opEsterno.Size = New System.Drawing.Size(106, 19)
        Me.opEsterno.TabIndex = 3
        '
        'opInterno
        '
        Me.opInterno.Cursor = System.Windows.Forms.Cursors.Default
        Me.opInterno.EditValue = True
        Me.opInterno.Location = New System.Drawing.Point(131, 5)
        Me.opInterno.Name = "opInterno"
        Me.opInterno.NTSCheckValue = "S"
        Me.opInterno.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opInterno.Properties.Appearance.Options.UseBackColor = True
        Me.opInterno.Properties.AutoHeight = False
        Me.opInterno.Properties.Caption = "organizzazione interna"
        Me.opInterno.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opInterno.Size = New System.Drawing.Size(136, 19)
        Me.opInterno.TabIndex = 2
        '
        'lbNuovoUser
        '
        Me.lbNuovoUser.AutoSize = True
        Me.lbNuovoUser.BackColor = System.Drawing.Color.Transparent
        Me.lbNuovoUser.Location = New System.Drawing.Point(3, 7)
        Me.lbNuovoUser.Name = "lbNuovoUser"
        Me.lbNuovoUser.NTSDbField = ""
        Me.lbNuovoUser.Size = New System.Drawing.Size(122, 13)
        Me.lbNuovoUser.TabIndex = 1
        Me.lbNuovoUser.Text = "Nuovo utente Social da:"
        Me.lbNuovoUser.Tooltip = ""
        Me.lbNuovoUser.UseMnemonic = False
        '
        'tlbMain
        '
        Me.tlbMain.AllowCustomization = False
        Me.tlbMain.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
        Me.tlbMain.DockControls.Add(Me.barDockControlTop)
        Me.tlbMain.DockControls.Add(Me.barDockControlBottom)
        Me.tlbMain.DockControls.Add(Me.barDockControlLeft)
        Me.tlbMain.DockControls.Add(Me.barDockControlRight)
        Me.tlbMain.Form = Me
        Me.tlbMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbRecordSalva, Me.tlbRecordRipristina, Me.tlbRecordCancella, Me.tlbGuida, Me.tlbEsci, Me.tlbZoom, Me.tlbGenera})
        Me.tlbMain.MaxItemId = 7
        '
        'NtsBar1
        '
        Me.NtsBar1.BarName = "tlbMain"
        Me.NtsBar1.DockCol = 0
        Me.NtsBar1.DockRow = 0
        Me.NtsBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGenera), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
        Me.NtsBar1.OptionsBar.DisableClose = True
        Me.NtsBar1.OptionsBar.DrawDragBorder = False
        Me.NtsBar1.OptionsBar.UseWholeRow = True
        Me.NtsBar1.Text = "tlbMain"
        '
        'tlbRecordSalva
        '
        Me.tlbRecordSalva.Caption = "Salva Riga"
        Me.tlbRecordSalva.Glyph = CType(resources.GetObject("tlbRecordSalva.Glyph"), System.Drawing.Image)
        Me.tlbRecordSalva.GlyphPath = ""
        Me.tlbRecordSalva.Id = 0
        Me.tlbRecordSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.tlbRecordSalva.Name = "tlbRecordSalva"
        Me.tlbRecordSalva.Visible = True
        '
        'tlbRecordRipristina
        '
        Me.tlbRecordRipristina.Caption = "Ripristina Riga"
        Me.tlbRecordRipristina.Glyph = CType(resources.GetObject("tlbRecordRipristina.Glyph"), System.Drawing.Image)
        Me.tlbRecordRipristina.GlyphPath = ""
        Me.tlbRecordRipristina.Id = 1
        Me.tlbRecordRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.tlbRecordRipristina.Name = "tlbRecordRipristina"
        Me.tlbRecordRipristina.Visible = True
        '
        'tlbRecordCancella
        '
        Me.tlbRecordCancella.Caption = "Cancella Riga"
        Me.tlbRecordCancella.Glyph = CType(resources.GetObject("tlbRecordCancella.Glyph"), System.Drawing.Image)
        Me.tlbRecordCancella.GlyphPath = ""
        Me.tlbRecordCancella.Id = 2
        Me.tlbRecordCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.tlbRecordCancella.Name = "tlbRecordCancella"
        Me.tlbRecordCancella.Visible = True
        '
        'tlbZoom
        '
        Me.tlbZoom.Caption = "Zoom"
        Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
        Me.tlbZoom.GlyphPath = ""
        Me.tlbZoom.Id = 5
        Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tlbZoom.Name = "tlbZoom"
        Me.tlbZoom.Visible = True
        '
        'tlbGenera
        '
        Me.tlbGenera.Caption = "Genera Utenti"
        Me.tlbGenera.Glyph = CType(resources.GetObject("tlbGenera.Glyph"), System.Drawing.Image)
        Me.tlbGenera.GlyphPath = ""
        Me.tlbGenera.Id = 6
        Me.tlbGenera.Name = "tlbGenera"
        Me.tlbGenera.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.GlyphPath = ""
        Me.tlbGuida.Id = 3
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.GlyphPath = ""
        Me.tlbEsci.Id = 4
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'FRMXXNEWU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
        Me.ClientSize = New System.Drawing.Size(772, 516)
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinimizeBox = False
        Me.Name = "FRMXXNEWU"
        Me.Text = "CREAZIONE UTENTI SOCIAL"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnGridNoSocial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGridNoSocial.ResumeLayout(False)
        CType(Me.grNoSocial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNoSocial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTopGridNoSocial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTopGridNoSocial.ResumeLayout(False)
        Me.pnTopGridNoSocial.PerformLayout()
        CType(Me.pnGridSocial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGridSocial.ResumeLayout(False)
        CType(Me.grSocial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSocial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTopGridSocial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTopGridSocial.ResumeLayout(False)
        Me.pnTopGridSocial.PerformLayout()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opEsterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opInterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
