Partial Public Class FRMXXCOMS

    Public WithEvents pnAll As NTSPanel
    Public WithEvents pnPost As NTSPanel
    Public WithEvents pnNuovoCommento As NTSPanel
    Public WithEvents ceNewc As NTSXXNEWC
    Public WithEvents pnLeft As NTSPanel
    Public WithEvents pnUserFill As NTSPanel
    Public WithEvents grUser As NTSGrid
    Public WithEvents grvUser As NTSGridView
    Public WithEvents xx_user As NTSGridColumn
    Public WithEvents pnUserBottom As NTSPanel
    Public WithEvents cmdNotifiche As NTSButton
    Public WithEvents cmdAggUser As NTSButton
    Public WithEvents pnRight As NTSPanel
    Public WithEvents grFile As NTSGrid
    Public WithEvents grvFile As NTSGridView
    Public WithEvents xx_file As NTSGridColumn
    Public WithEvents pnFileBottom As NTSPanel
    Public WithEvents cmdApriFile As NTSButton
    Public WithEvents cmdAggDocu As NTSButton
    Public WithEvents imgUserContrai As NTSPictureBox
    Public WithEvents imgDocContrai As NTSPictureBox
    Public WithEvents pnFill As NTSPanel
    Public WithEvents pnTestoFill As NTSPanel
    Public WithEvents pnMessaggioTop As NTSPanel
    Public WithEvents pnTestoBottom As NTSPanel
    Public WithEvents grComm As NTSGrid
    Public WithEvents grvComm As NTSGridView
    Public WithEvents xx_data As NTSGridColumn
    Public WithEvents xx_utente As NTSGridColumn
    Public WithEvents xx_commento As NTSGridColumn
    Public WithEvents pnFileFill As NTSPanel
    Public WithEvents fmCommenta As NTSGroupBox
    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents NtsBar1 As NTSBar
    Public WithEvents tlbAllegati As NTSBarSubItem
    Public WithEvents tlbWeb As NTSBarMenuItem
    Public WithEvents tlbFile As NTSBarMenuItem
    Public WithEvents tlbClienti As NTSBarMenuItem
    Public WithEvents tlbArticoli As NTSBarMenuItem
    Public WithEvents tlbOfferte As NTSBarMenuItem
    Public WithEvents tlbOrdini As NTSBarMenuItem
    Public WithEvents tlbDocumenti As NTSBarMenuItem
    Public WithEvents tlbWss As NTSBarMenuItem
    Public WithEvents xx_parare As NTSGridColumn
    Public WithEvents xx_pareri As NTSGridColumn
    Public WithEvents cmdFavorevole As NTSButton
    Public WithEvents cmdIndeciso As NTSButton
    Public WithEvents cmdContrario As NTSButton
    Public WithEvents cmdPermessi As NTSButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    'Do not modify it using the code editor.
    Public Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXCOMS))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnPost = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.pnTestoFill = New SytaVan.NTSPanel
        Me.grComm = New SytaVan.NTSGrid
        Me.grvComm = New SytaVan.NTSGridView
        Me.xx_data = New SytaVan.NTSGridColumn
        Me.xx_utente = New SytaVan.NTSGridColumn
        Me.xx_commento = New SytaVan.NTSGridColumn
        Me.xx_pareri = New SytaVan.NTSGridColumn
        Me.pnMessaggioTop = New SytaVan.NTSPanel
        Me.pnTestoBottom = New SytaVan.NTSPanel
        Me.cmdIndeciso = New SytaVan.NTSButton
        Me.cmdContrario = New SytaVan.NTSButton
        Me.cmdFavorevole = New SytaVan.NTSButton
        Me.imgDocContrai = New SytaVan.NTSPictureBox
        Me.imgUserContrai = New SytaVan.NTSPictureBox
        Me.pnRight = New SytaVan.NTSPanel
        Me.pnFileFill = New SytaVan.NTSPanel
        Me.grFile = New SytaVan.NTSGrid
        Me.grvFile = New SytaVan.NTSGridView
        Me.xx_file = New SytaVan.NTSGridColumn
        Me.pnFileBottom = New SytaVan.NTSPanel
        Me.cmdApriFile = New SytaVan.NTSButton
        Me.cmdAggDocu = New SytaVan.NTSButton
        Me.pnLeft = New SytaVan.NTSPanel
        Me.pnUserFill = New SytaVan.NTSPanel
        Me.grUser = New SytaVan.NTSGrid
        Me.grvUser = New SytaVan.NTSGridView
        Me.xx_user = New SytaVan.NTSGridColumn
        Me.pnUserBottom = New SytaVan.NTSPanel
        Me.cmdNotifiche = New SytaVan.NTSButton
        Me.cmdAggUser = New SytaVan.NTSButton
        Me.pnNuovoCommento = New SytaVan.NTSPanel
        Me.fmCommenta = New SytaVan.NTSGroupBox
        Me.ceNewc = New SytaVan.NTSXXNEWC
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.cmdPermessi = New SytaVan.NTSButton
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnPost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPost.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoFill.SuspendLayout()
        CType(Me.grComm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvComm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoBottom.SuspendLayout()
        CType(Me.imgDocContrai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUserContrai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRight.SuspendLayout()
        CType(Me.pnFileFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFileFill.SuspendLayout()
        CType(Me.grFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFileBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFileBottom.SuspendLayout()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnLeft.SuspendLayout()
        CType(Me.pnUserFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUserFill.SuspendLayout()
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnUserBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUserBottom.SuspendLayout()
        CType(Me.pnNuovoCommento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNuovoCommento.SuspendLayout()
        CType(Me.fmCommenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmCommenta.SuspendLayout()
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
        Me.pnAll.Controls.Add(Me.pnPost)
        Me.pnAll.Controls.Add(Me.pnNuovoCommento)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(663, 378)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnPost
        '
        Me.pnPost.AllowDrop = True
        Me.pnPost.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPost.Appearance.Options.UseBackColor = True
        Me.pnPost.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPost.Controls.Add(Me.pnFill)
        Me.pnPost.Controls.Add(Me.imgDocContrai)
        Me.pnPost.Controls.Add(Me.imgUserContrai)
        Me.pnPost.Controls.Add(Me.pnRight)
        Me.pnPost.Controls.Add(Me.pnLeft)
        Me.pnPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPost.Location = New System.Drawing.Point(0, 0)
        Me.pnPost.Name = "pnPost"
        Me.pnPost.NTSActiveTrasparency = True
        Me.pnPost.Size = New System.Drawing.Size(663, 209)
        Me.pnPost.TabIndex = 0
        Me.pnPost.Text = "NtsPanel1"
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
        Me.pnFill.Size = New System.Drawing.Size(281, 209)
        Me.pnFill.TabIndex = 7
        Me.pnFill.Text = "NtsPanel1"
        '
        'pnTestoFill
        '
        Me.pnTestoFill.AllowDrop = True
        Me.pnTestoFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestoFill.Appearance.Options.UseBackColor = True
        Me.pnTestoFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestoFill.Controls.Add(Me.grComm)
        Me.pnTestoFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTestoFill.Location = New System.Drawing.Point(0, 0)
        Me.pnTestoFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTestoFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTestoFill.Name = "pnTestoFill"
        Me.pnTestoFill.NTSActiveTrasparency = True
        Me.pnTestoFill.Size = New System.Drawing.Size(281, 171)
        Me.pnTestoFill.TabIndex = 2
        Me.pnTestoFill.Text = "NtsPanel1"
        '
        'grComm
        '
        Me.grComm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grComm.EmbeddedNavigator.Name = ""
        Me.grComm.Location = New System.Drawing.Point(0, 0)
        Me.grComm.MainView = Me.grvComm
        Me.grComm.Name = "grComm"
        Me.grComm.Size = New System.Drawing.Size(281, 171)
        Me.grComm.TabIndex = 0
        Me.grComm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvComm})
        '
        'grvComm
        '
        Me.grvComm.ActiveFilterEnabled = False
        Me.grvComm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_data, Me.xx_utente, Me.xx_commento, Me.xx_pareri})
        Me.grvComm.Enabled = True
        Me.grvComm.GridControl = Me.grComm
        Me.grvComm.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.grvComm.MinRowHeight = 14
        Me.grvComm.Name = "grvComm"
        Me.grvComm.NTSAllowDelete = True
        Me.grvComm.NTSAllowInsert = True
        Me.grvComm.NTSAllowUpdate = True
        Me.grvComm.NTSMenuContext = Nothing
        Me.grvComm.OptionsCustomization.AllowRowSizing = True
        Me.grvComm.OptionsFilter.AllowFilterEditor = False
        Me.grvComm.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvComm.OptionsNavigation.UseTabKey = False
        Me.grvComm.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvComm.OptionsView.ColumnAutoWidth = False
        Me.grvComm.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvComm.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvComm.OptionsView.ShowGroupPanel = False
        Me.grvComm.RowHeight = 14
        '
        'xx_data
        '
        Me.xx_data.AppearanceCell.Options.UseBackColor = True
        Me.xx_data.AppearanceCell.Options.UseTextOptions = True
        Me.xx_data.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_data.Caption = "Data"
        Me.xx_data.Enabled = True
        Me.xx_data.FieldName = "xx_data"
        Me.xx_data.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_data.Name = "xx_data"
        Me.xx_data.NTSRepositoryComboBox = Nothing
        Me.xx_data.NTSRepositoryItemCheck = Nothing
        Me.xx_data.NTSRepositoryItemMemo = Nothing
        Me.xx_data.NTSRepositoryItemText = Nothing
        Me.xx_data.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_data.OptionsFilter.AllowFilter = False
        Me.xx_data.Visible = True
        Me.xx_data.VisibleIndex = 0
        '
        'xx_utente
        '
        Me.xx_utente.AppearanceCell.Options.UseBackColor = True
        Me.xx_utente.AppearanceCell.Options.UseTextOptions = True
        Me.xx_utente.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_utente.Caption = "Utente"
        Me.xx_utente.Enabled = True
        Me.xx_utente.FieldName = "xx_utente"
        Me.xx_utente.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_utente.Name = "xx_utente"
        Me.xx_utente.NTSRepositoryComboBox = Nothing
        Me.xx_utente.NTSRepositoryItemCheck = Nothing
        Me.xx_utente.NTSRepositoryItemMemo = Nothing
        Me.xx_utente.NTSRepositoryItemText = Nothing
        Me.xx_utente.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_utente.OptionsFilter.AllowFilter = False
        Me.xx_utente.Visible = True
        Me.xx_utente.VisibleIndex = 1
        '
        'xx_commento
        '
        Me.xx_commento.AppearanceCell.Options.UseBackColor = True
        Me.xx_commento.AppearanceCell.Options.UseTextOptions = True
        Me.xx_commento.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_commento.Caption = "Commento"
        Me.xx_commento.Enabled = True
        Me.xx_commento.FieldName = "xx_commento"
        Me.xx_commento.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_commento.Name = "xx_commento"
        Me.xx_commento.NTSRepositoryComboBox = Nothing
        Me.xx_commento.NTSRepositoryItemCheck = Nothing
        Me.xx_commento.NTSRepositoryItemMemo = Nothing
        Me.xx_commento.NTSRepositoryItemText = Nothing
        Me.xx_commento.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_commento.OptionsFilter.AllowFilter = False
        Me.xx_commento.Visible = True
        Me.xx_commento.VisibleIndex = 2
        '
        'xx_pareri
        '
        Me.xx_pareri.AppearanceCell.Options.UseBackColor = True
        Me.xx_pareri.AppearanceCell.Options.UseTextOptions = True
        Me.xx_pareri.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_pareri.Caption = "Pareri"
        Me.xx_pareri.Enabled = True
        Me.xx_pareri.FieldName = "xx_pareri"
        Me.xx_pareri.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_pareri.Name = "xx_pareri"
        Me.xx_pareri.NTSRepositoryComboBox = Nothing
        Me.xx_pareri.NTSRepositoryItemCheck = Nothing
        Me.xx_pareri.NTSRepositoryItemMemo = Nothing
        Me.xx_pareri.NTSRepositoryItemText = Nothing
        Me.xx_pareri.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_pareri.OptionsFilter.AllowFilter = False
        Me.xx_pareri.Visible = True
        Me.xx_pareri.VisibleIndex = 3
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
        Me.pnMessaggioTop.Text = "NtsPanel1"
        '
        'pnTestoBottom
        '
        Me.pnTestoBottom.AllowDrop = True
        Me.pnTestoBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestoBottom.Appearance.Options.UseBackColor = True
        Me.pnTestoBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestoBottom.Controls.Add(Me.cmdIndeciso)
        Me.pnTestoBottom.Controls.Add(Me.cmdContrario)
        Me.pnTestoBottom.Controls.Add(Me.cmdFavorevole)
        Me.pnTestoBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnTestoBottom.Location = New System.Drawing.Point(0, 171)
        Me.pnTestoBottom.Name = "pnTestoBottom"
        Me.pnTestoBottom.NTSActiveTrasparency = True
        Me.pnTestoBottom.Size = New System.Drawing.Size(281, 38)
        Me.pnTestoBottom.TabIndex = 1
        Me.pnTestoBottom.Text = "NtsPanel1"
        '
        'cmdIndeciso
        '
        Me.cmdIndeciso.AllowDrop = True
        Me.cmdIndeciso.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdIndeciso.ImageText = ""
        Me.cmdIndeciso.Location = New System.Drawing.Point(107, 1)
        Me.cmdIndeciso.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdIndeciso.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdIndeciso.Name = "cmdIndeciso"
        Me.cmdIndeciso.NTSContextMenu = Nothing
        Me.cmdIndeciso.Size = New System.Drawing.Size(68, 36)
        Me.cmdIndeciso.TabIndex = 20
        Me.cmdIndeciso.Text = "Indeciso"
        '
        'cmdContrario
        '
        Me.cmdContrario.AllowDrop = True
        Me.cmdContrario.ImageText = ""
        Me.cmdContrario.Location = New System.Drawing.Point(3, 1)
        Me.cmdContrario.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdContrario.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdContrario.Name = "cmdContrario"
        Me.cmdContrario.NTSContextMenu = Nothing
        Me.cmdContrario.Size = New System.Drawing.Size(68, 36)
        Me.cmdContrario.TabIndex = 20
        Me.cmdContrario.Text = "Contrario"
        '
        'cmdFavorevole
        '
        Me.cmdFavorevole.AllowDrop = True
        Me.cmdFavorevole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFavorevole.ImageText = ""
        Me.cmdFavorevole.Location = New System.Drawing.Point(210, 1)
        Me.cmdFavorevole.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdFavorevole.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdFavorevole.Name = "cmdFavorevole"
        Me.cmdFavorevole.NTSContextMenu = Nothing
        Me.cmdFavorevole.Size = New System.Drawing.Size(68, 36)
        Me.cmdFavorevole.TabIndex = 20
        Me.cmdFavorevole.Text = "Favorevole"
        '
        'imgDocContrai
        '
        Me.imgDocContrai.AllowDrop = True
        Me.imgDocContrai.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDocContrai.Dock = System.Windows.Forms.DockStyle.Right
        Me.imgDocContrai.EditValue = resources.GetObject("imgDocContrai.EditValue")
        Me.imgDocContrai.Location = New System.Drawing.Point(473, 0)
        Me.imgDocContrai.Name = "imgDocContrai"
        Me.imgDocContrai.NTSContextMenu = Nothing
        Me.imgDocContrai.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.imgDocContrai.Properties.Appearance.Options.UseBackColor = True
        Me.imgDocContrai.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgDocContrai.Properties.ShowMenu = False
        Me.imgDocContrai.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imgDocContrai.Size = New System.Drawing.Size(8, 209)
        Me.imgDocContrai.TabIndex = 6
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
        Me.imgUserContrai.Size = New System.Drawing.Size(8, 209)
        Me.imgUserContrai.TabIndex = 4
        '
        'pnRight
        '
        Me.pnRight.AllowDrop = True
        Me.pnRight.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRight.Appearance.Options.UseBackColor = True
        Me.pnRight.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRight.Controls.Add(Me.pnFileFill)
        Me.pnRight.Controls.Add(Me.pnFileBottom)
        Me.pnRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnRight.Location = New System.Drawing.Point(481, 0)
        Me.pnRight.Name = "pnRight"
        Me.pnRight.NTSActiveTrasparency = True
        Me.pnRight.Size = New System.Drawing.Size(182, 209)
        Me.pnRight.TabIndex = 3
        Me.pnRight.Text = "NtsPanel1"
        '
        'pnFileFill
        '
        Me.pnFileFill.AllowDrop = True
        Me.pnFileFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFileFill.Appearance.Options.UseBackColor = True
        Me.pnFileFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFileFill.Controls.Add(Me.grFile)
        Me.pnFileFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFileFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFileFill.Location = New System.Drawing.Point(0, 0)
        Me.pnFileFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFileFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFileFill.Name = "pnFileFill"
        Me.pnFileFill.NTSActiveTrasparency = True
        Me.pnFileFill.Size = New System.Drawing.Size(182, 171)
        Me.pnFileFill.TabIndex = 3
        '
        'grFile
        '
        Me.grFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grFile.EmbeddedNavigator.Name = ""
        Me.grFile.Location = New System.Drawing.Point(0, 0)
        Me.grFile.MainView = Me.grvFile
        Me.grFile.Name = "grFile"
        Me.grFile.Size = New System.Drawing.Size(182, 171)
        Me.grFile.TabIndex = 20
        Me.grFile.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvFile})
        '
        'grvFile
        '
        Me.grvFile.ActiveFilterEnabled = False
        Me.grvFile.Appearance.FocusedCell.BackColor = System.Drawing.Color.FloralWhite
        Me.grvFile.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvFile.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_file})
        Me.grvFile.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvFile.Enabled = True
        Me.grvFile.GridControl = Me.grFile
        Me.grvFile.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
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
        'pnFileBottom
        '
        Me.pnFileBottom.AllowDrop = True
        Me.pnFileBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFileBottom.Appearance.Options.UseBackColor = True
        Me.pnFileBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFileBottom.Controls.Add(Me.cmdApriFile)
        Me.pnFileBottom.Controls.Add(Me.cmdAggDocu)
        Me.pnFileBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFileBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnFileBottom.Location = New System.Drawing.Point(0, 171)
        Me.pnFileBottom.Name = "pnFileBottom"
        Me.pnFileBottom.NTSActiveTrasparency = True
        Me.pnFileBottom.Size = New System.Drawing.Size(182, 38)
        Me.pnFileBottom.TabIndex = 2
        Me.pnFileBottom.Text = "NtsPanel1"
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
        Me.cmdApriFile.Location = New System.Drawing.Point(95, 1)
        Me.cmdApriFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApriFile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApriFile.Name = "cmdApriFile"
        Me.cmdApriFile.NTSContextMenu = Nothing
        Me.cmdApriFile.Size = New System.Drawing.Size(40, 36)
        Me.cmdApriFile.TabIndex = 20
        Me.cmdApriFile.ToolTip = "Apri"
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
        Me.cmdAggDocu.Location = New System.Drawing.Point(141, 1)
        Me.cmdAggDocu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAggDocu.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAggDocu.Name = "cmdAggDocu"
        Me.cmdAggDocu.NTSContextMenu = Nothing
        Me.cmdAggDocu.Size = New System.Drawing.Size(40, 36)
        Me.cmdAggDocu.TabIndex = 15
        Me.cmdAggDocu.ToolTip = "Aggiungi collegamento"
        '
        'pnLeft
        '
        Me.pnLeft.AllowDrop = True
        Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Appearance.Options.UseBackColor = True
        Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeft.Controls.Add(Me.pnUserFill)
        Me.pnLeft.Controls.Add(Me.pnUserBottom)
        Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.NTSActiveTrasparency = True
        Me.pnLeft.Size = New System.Drawing.Size(184, 209)
        Me.pnLeft.TabIndex = 2
        Me.pnLeft.Text = "NtsPanel1"
        '
        'pnUserFill
        '
        Me.pnUserFill.AllowDrop = True
        Me.pnUserFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUserFill.Appearance.Options.UseBackColor = True
        Me.pnUserFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUserFill.Controls.Add(Me.grUser)
        Me.pnUserFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUserFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnUserFill.Location = New System.Drawing.Point(0, 0)
        Me.pnUserFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnUserFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnUserFill.Name = "pnUserFill"
        Me.pnUserFill.NTSActiveTrasparency = True
        Me.pnUserFill.Size = New System.Drawing.Size(184, 171)
        Me.pnUserFill.TabIndex = 1
        Me.pnUserFill.Text = "NtsPanel1"
        '
        'grUser
        '
        Me.grUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grUser.EmbeddedNavigator.Name = ""
        Me.grUser.Location = New System.Drawing.Point(0, 0)
        Me.grUser.MainView = Me.grvUser
        Me.grUser.Name = "grUser"
        Me.grUser.Size = New System.Drawing.Size(184, 171)
        Me.grUser.TabIndex = 21
        Me.grUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUser})
        '
        'grvUser
        '
        Me.grvUser.ActiveFilterEnabled = False
        Me.grvUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_user})
        Me.grvUser.Enabled = True
        Me.grvUser.GridControl = Me.grUser
        Me.grvUser.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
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
        'pnUserBottom
        '
        Me.pnUserBottom.AllowDrop = True
        Me.pnUserBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUserBottom.Appearance.Options.UseBackColor = True
        Me.pnUserBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUserBottom.Controls.Add(Me.cmdPermessi)
        Me.pnUserBottom.Controls.Add(Me.cmdNotifiche)
        Me.pnUserBottom.Controls.Add(Me.cmdAggUser)
        Me.pnUserBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUserBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnUserBottom.Location = New System.Drawing.Point(0, 171)
        Me.pnUserBottom.Name = "pnUserBottom"
        Me.pnUserBottom.NTSActiveTrasparency = True
        Me.pnUserBottom.Size = New System.Drawing.Size(184, 38)
        Me.pnUserBottom.TabIndex = 0
        Me.pnUserBottom.Text = "NtsPanel1"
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
        Me.cmdNotifiche.Location = New System.Drawing.Point(88, 1)
        Me.cmdNotifiche.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNotifiche.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNotifiche.Name = "cmdNotifiche"
        Me.cmdNotifiche.NTSContextMenu = Nothing
        Me.cmdNotifiche.Size = New System.Drawing.Size(40, 36)
        Me.cmdNotifiche.TabIndex = 19
        Me.cmdNotifiche.ToolTip = "Configurazione notifiche"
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
        Me.cmdAggUser.Location = New System.Drawing.Point(44, 1)
        Me.cmdAggUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAggUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAggUser.Name = "cmdAggUser"
        Me.cmdAggUser.NTSContextMenu = Nothing
        Me.cmdAggUser.Size = New System.Drawing.Size(40, 36)
        Me.cmdAggUser.TabIndex = 16
        Me.cmdAggUser.ToolTip = "Seleziona utenti"
        '
        'pnNuovoCommento
        '
        Me.pnNuovoCommento.AllowDrop = True
        Me.pnNuovoCommento.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNuovoCommento.Appearance.Options.UseBackColor = True
        Me.pnNuovoCommento.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNuovoCommento.Controls.Add(Me.fmCommenta)
        Me.pnNuovoCommento.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnNuovoCommento.Location = New System.Drawing.Point(0, 209)
        Me.pnNuovoCommento.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNuovoCommento.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNuovoCommento.Name = "pnNuovoCommento"
        Me.pnNuovoCommento.NTSActiveTrasparency = True
        Me.pnNuovoCommento.Size = New System.Drawing.Size(663, 169)
        Me.pnNuovoCommento.TabIndex = 0
        Me.pnNuovoCommento.Text = "NtsPanel1"
        '
        'fmCommenta
        '
        Me.fmCommenta.AllowDrop = True
        Me.fmCommenta.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmCommenta.Appearance.Options.UseBackColor = True
        Me.fmCommenta.Controls.Add(Me.ceNewc)
        Me.fmCommenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fmCommenta.Location = New System.Drawing.Point(0, 0)
        Me.fmCommenta.Name = "fmCommenta"
        Me.fmCommenta.Size = New System.Drawing.Size(663, 169)
        Me.fmCommenta.TabIndex = 1
        Me.fmCommenta.Text = "Commenta"
        '
        'ceNewc
        '
        Me.ceNewc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ceNewc.Location = New System.Drawing.Point(2, 20)
        Me.ceNewc.Name = "ceNewc"
        Me.ceNewc.Size = New System.Drawing.Size(659, 147)
        Me.ceNewc.strNomeCampo = ""
        Me.ceNewc.TabIndex = 0
        '
        'cmdPermessi
        '
        Me.cmdPermessi.AllowDrop = True
        Me.cmdPermessi.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdPermessi.Appearance.Options.UseBackColor = True
        Me.cmdPermessi.Image = CType(resources.GetObject("cmdPermessi.Image"), System.Drawing.Image)
        Me.cmdPermessi.ImageText = ""
        Me.cmdPermessi.Location = New System.Drawing.Point(0, 1)
        Me.cmdPermessi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdPermessi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPermessi.Name = "cmdPermessi"
        Me.cmdPermessi.NTSContextMenu = Nothing
        Me.cmdPermessi.Size = New System.Drawing.Size(40, 36)
        Me.cmdPermessi.TabIndex = 20
        Me.cmdPermessi.ToolTip = "Modifica permessi post"
        '
        'FRMXXCOMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(663, 378)
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.MinimizeBox = False
        Me.Name = "FRMXXCOMS"
        Me.Text = "VISUALIZZAZIONE POST"
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnPost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPost.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoFill.ResumeLayout(False)
        CType(Me.grComm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvComm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoBottom.ResumeLayout(False)
        CType(Me.imgDocContrai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUserContrai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRight.ResumeLayout(False)
        CType(Me.pnFileFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFileFill.ResumeLayout(False)
        CType(Me.grFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnFileBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFileBottom.ResumeLayout(False)
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeft.ResumeLayout(False)
        CType(Me.pnUserFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUserFill.ResumeLayout(False)
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnUserBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUserBottom.ResumeLayout(False)
        CType(Me.pnNuovoCommento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNuovoCommento.ResumeLayout(False)
        CType(Me.fmCommenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmCommenta.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
