Partial Class NTSXXVISP
    Inherits NTSUserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnAll As NTSPanel
    Public WithEvents pnNotizie As NTSPanel
    Public WithEvents pnNotizieFill As NTSPanel
    Public WithEvents pnNotizieScroll As NTSPanel
    Public WithEvents lbBackNotizieScroll As NTSLabel
    Public WithEvents vScrollNotizie As NTSVScrollBarDvx
    Public WithEvents lbBackNotizie As NTSLabel
    Public WithEvents pnTopNotizie As NTSPanel
    Public WithEvents cmdMostraAltreNotizie As NTSButton
    Public WithEvents lbGray1 As NTSLabel
    Public WithEvents cmdChiudi As NTSButton
    Public WithEvents grNotizie As NTSGrid
    Public WithEvents grvNotizie As NTSGridView
    Public WithEvents spt_dtorpost As NTSGridColumn
    Public WithEvents spt_opnome As NTSGridColumn
    Public WithEvents spt_testo As NTSGridColumn
    Public WithEvents spc_dtorcomm As NTSGridColumn
    Public WithEvents spc_opnome As NTSGridColumn
    Public WithEvents GridColumn1_54_5 As NTSGridColumn
    Public WithEvents spc_testo As NTSGridColumn
    Public WithEvents cmdApri As NTSButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXVISP))
        Me.pnAll = New NTSPanel
        Me.pnNotizie = New NTSPanel
        Me.pnNotizieFill = New NTSPanel
        Me.pnNotizieScroll = New NTSPanel
        Me.grNotizie = New NTSGrid
        Me.grvNotizie = New NTSGridView
        Me.spt_dtorpost = New NTSGridColumn
        Me.spt_opnome = New NTSGridColumn
        Me.spt_testo = New NTSGridColumn
        Me.spc_dtorcomm = New NTSGridColumn
        Me.spc_opnome = New NTSGridColumn
        Me.spc_testo = New NTSGridColumn
        Me.lbBackNotizieScroll = New NTSLabel
        Me.vScrollNotizie = New NTSVScrollBarDvx
        Me.lbBackNotizie = New NTSLabel
        Me.pnTopNotizie = New NTSPanel
        Me.cmdChiudi = New NTSButton
        Me.cmdMostraAltreNotizie = New NTSButton
        Me.lbGray1 = New NTSLabel
        Me.cmdApri = New NTSButton
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNotizie.SuspendLayout()
        CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNotizieFill.SuspendLayout()
        CType(Me.pnNotizieScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNotizieScroll.SuspendLayout()
        CType(Me.grNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTopNotizie.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnNotizie)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(500, 120)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnNotizie
        '
        Me.pnNotizie.AllowDrop = True
        Me.pnNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizie.Appearance.Options.UseBackColor = True
        Me.pnNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizie.Controls.Add(Me.pnNotizieFill)
        Me.pnNotizie.Controls.Add(Me.pnTopNotizie)
        Me.pnNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizie.Location = New System.Drawing.Point(0, 0)
        Me.pnNotizie.Name = "pnNotizie"
        Me.pnNotizie.NTSActiveTrasparency = True
        Me.pnNotizie.Size = New System.Drawing.Size(500, 120)
        Me.pnNotizie.TabIndex = 2
        Me.pnNotizie.Text = "NtsPanel2"
        '
        'pnNotizieFill
        '
        Me.pnNotizieFill.AllowDrop = True
        Me.pnNotizieFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizieFill.Appearance.Options.UseBackColor = True
        Me.pnNotizieFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizieFill.Controls.Add(Me.pnNotizieScroll)
        Me.pnNotizieFill.Controls.Add(Me.vScrollNotizie)
        Me.pnNotizieFill.Controls.Add(Me.lbBackNotizie)
        Me.pnNotizieFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizieFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizieFill.Location = New System.Drawing.Point(0, 36)
        Me.pnNotizieFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizieFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizieFill.Name = "pnNotizieFill"
        Me.pnNotizieFill.NTSActiveTrasparency = True
        Me.pnNotizieFill.Size = New System.Drawing.Size(500, 84)
        Me.pnNotizieFill.TabIndex = 2
        Me.pnNotizieFill.Text = "NtsPanel2"
        '
        'pnNotizieScroll
        '
        Me.pnNotizieScroll.AllowDrop = True
        Me.pnNotizieScroll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnNotizieScroll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizieScroll.Appearance.Options.UseBackColor = True
        Me.pnNotizieScroll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizieScroll.Controls.Add(Me.grNotizie)
        Me.pnNotizieScroll.Controls.Add(Me.lbBackNotizieScroll)
        Me.pnNotizieScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizieScroll.Location = New System.Drawing.Point(0, 0)
        Me.pnNotizieScroll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizieScroll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizieScroll.Name = "pnNotizieScroll"
        Me.pnNotizieScroll.NTSActiveTrasparency = True
        Me.pnNotizieScroll.Size = New System.Drawing.Size(483, 156)
        Me.pnNotizieScroll.TabIndex = 1
        Me.pnNotizieScroll.Text = "NtsPanel1"
        '
        'grNotizie
        '
        Me.grNotizie.EmbeddedNavigator.Name = ""
        Me.grNotizie.Location = New System.Drawing.Point(8, 8)
        Me.grNotizie.MainView = Me.grvNotizie
        Me.grNotizie.Name = "grNotizie"
        Me.grNotizie.Size = New System.Drawing.Size(287, 128)
        Me.grNotizie.TabIndex = 6
        Me.grNotizie.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNotizie})
        '
        'grvNotizie
        '
        Me.grvNotizie.ActiveFilterEnabled = False
        Me.grvNotizie.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.spt_dtorpost, Me.spt_opnome, Me.spt_testo, Me.spc_dtorcomm, Me.spc_opnome, Me.spc_testo})
        Me.grvNotizie.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvNotizie.Enabled = True
        Me.grvNotizie.GridControl = Me.grNotizie
        Me.grvNotizie.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvNotizie.MinRowHeight = 14
        Me.grvNotizie.Name = "grvNotizie"
        Me.grvNotizie.NTSAllowDelete = True
        Me.grvNotizie.NTSAllowInsert = True
        Me.grvNotizie.NTSAllowUpdate = True
        Me.grvNotizie.NTSMenuContext = Nothing
        Me.grvNotizie.OptionsCustomization.AllowRowSizing = True
        Me.grvNotizie.OptionsFilter.AllowFilterEditor = False
        Me.grvNotizie.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvNotizie.OptionsNavigation.UseTabKey = False
        Me.grvNotizie.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvNotizie.OptionsView.ColumnAutoWidth = False
        Me.grvNotizie.OptionsView.EnableAppearanceEvenRow = True
        Me.grvNotizie.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvNotizie.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvNotizie.OptionsView.ShowGroupPanel = False
        Me.grvNotizie.RowHeight = 16
        '
        'spt_dtorpost
        '
        Me.spt_dtorpost.AppearanceCell.Options.UseBackColor = True
        Me.spt_dtorpost.AppearanceCell.Options.UseTextOptions = True
        Me.spt_dtorpost.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_dtorpost.Caption = "Data"
        Me.spt_dtorpost.Enabled = True
        Me.spt_dtorpost.FieldName = "spt_dtorpost"
        Me.spt_dtorpost.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_dtorpost.Name = "spt_dtorpost"
        Me.spt_dtorpost.NTSRepositoryComboBox = Nothing
        Me.spt_dtorpost.NTSRepositoryItemCheck = Nothing
        Me.spt_dtorpost.NTSRepositoryItemMemo = Nothing
        Me.spt_dtorpost.NTSRepositoryItemText = Nothing
        Me.spt_dtorpost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_dtorpost.OptionsFilter.AllowFilter = False
        Me.spt_dtorpost.Visible = True
        Me.spt_dtorpost.VisibleIndex = 0
        Me.spt_dtorpost.Width = 70
        '
        'spt_opnome
        '
        Me.spt_opnome.AppearanceCell.Options.UseBackColor = True
        Me.spt_opnome.AppearanceCell.Options.UseTextOptions = True
        Me.spt_opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_opnome.Caption = "Nome"
        Me.spt_opnome.Enabled = True
        Me.spt_opnome.FieldName = "spt_opnome"
        Me.spt_opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_opnome.Name = "spt_opnome"
        Me.spt_opnome.NTSRepositoryComboBox = Nothing
        Me.spt_opnome.NTSRepositoryItemCheck = Nothing
        Me.spt_opnome.NTSRepositoryItemMemo = Nothing
        Me.spt_opnome.NTSRepositoryItemText = Nothing
        Me.spt_opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_opnome.OptionsFilter.AllowFilter = False
        Me.spt_opnome.Visible = True
        Me.spt_opnome.VisibleIndex = 1
        Me.spt_opnome.Width = 70
        '
        'spt_testo
        '
        Me.spt_testo.AppearanceCell.Options.UseBackColor = True
        Me.spt_testo.AppearanceCell.Options.UseTextOptions = True
        Me.spt_testo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_testo.Caption = "Testo"
        Me.spt_testo.Enabled = True
        Me.spt_testo.FieldName = "spt_testo"
        Me.spt_testo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_testo.Name = "spt_testo"
        Me.spt_testo.NTSRepositoryComboBox = Nothing
        Me.spt_testo.NTSRepositoryItemCheck = Nothing
        Me.spt_testo.NTSRepositoryItemMemo = Nothing
        Me.spt_testo.NTSRepositoryItemText = Nothing
        Me.spt_testo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_testo.OptionsFilter.AllowFilter = False
        Me.spt_testo.Visible = True
        Me.spt_testo.VisibleIndex = 2
        Me.spt_testo.Width = 70
        '
        'spc_dtorcomm
        '
        Me.spc_dtorcomm.AppearanceCell.Options.UseBackColor = True
        Me.spc_dtorcomm.AppearanceCell.Options.UseTextOptions = True
        Me.spc_dtorcomm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_dtorcomm.Caption = "Data commento"
        Me.spc_dtorcomm.Enabled = True
        Me.spc_dtorcomm.FieldName = "spc_dtorcomm"
        Me.spc_dtorcomm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_dtorcomm.Name = "spc_dtorcomm"
        Me.spc_dtorcomm.NTSRepositoryComboBox = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemCheck = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemMemo = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemText = Nothing
        Me.spc_dtorcomm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_dtorcomm.OptionsFilter.AllowFilter = False
        Me.spc_dtorcomm.Visible = True
        Me.spc_dtorcomm.VisibleIndex = 3
        '
        'spc_opnome
        '
        Me.spc_opnome.AppearanceCell.Options.UseBackColor = True
        Me.spc_opnome.AppearanceCell.Options.UseTextOptions = True
        Me.spc_opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_opnome.Caption = "Op. commento"
        Me.spc_opnome.Enabled = True
        Me.spc_opnome.FieldName = "spc_opnome"
        Me.spc_opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_opnome.Name = "spc_opnome"
        Me.spc_opnome.NTSRepositoryComboBox = Nothing
        Me.spc_opnome.NTSRepositoryItemCheck = Nothing
        Me.spc_opnome.NTSRepositoryItemMemo = Nothing
        Me.spc_opnome.NTSRepositoryItemText = Nothing
        Me.spc_opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_opnome.OptionsFilter.AllowFilter = False
        Me.spc_opnome.Visible = True
        Me.spc_opnome.VisibleIndex = 4
        '
        'spc_testo
        '
        Me.spc_testo.AppearanceCell.Options.UseBackColor = True
        Me.spc_testo.AppearanceCell.Options.UseTextOptions = True
        Me.spc_testo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_testo.Caption = "Testo commento"
        Me.spc_testo.Enabled = True
        Me.spc_testo.FieldName = "spc_testo"
        Me.spc_testo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_testo.Name = "spc_testo"
        Me.spc_testo.NTSRepositoryComboBox = Nothing
        Me.spc_testo.NTSRepositoryItemCheck = Nothing
        Me.spc_testo.NTSRepositoryItemMemo = Nothing
        Me.spc_testo.NTSRepositoryItemText = Nothing
        Me.spc_testo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_testo.OptionsFilter.AllowFilter = False
        Me.spc_testo.Visible = True
        Me.spc_testo.VisibleIndex = 5
        '
        'lbBackNotizieScroll
        '
        Me.lbBackNotizieScroll.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackNotizieScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackNotizieScroll.Location = New System.Drawing.Point(0, 0)
        Me.lbBackNotizieScroll.Name = "lbBackNotizieScroll"
        Me.lbBackNotizieScroll.NTSDbField = ""
        Me.lbBackNotizieScroll.Size = New System.Drawing.Size(483, 156)
        Me.lbBackNotizieScroll.TabIndex = 1
        Me.lbBackNotizieScroll.Tooltip = ""
        Me.lbBackNotizieScroll.UseMnemonic = False
        '
        'vScrollNotizie
        '
        Me.vScrollNotizie.Dock = System.Windows.Forms.DockStyle.Right
        Me.vScrollNotizie.Location = New System.Drawing.Point(483, 0)
        Me.vScrollNotizie.Name = "vScrollNotizie"
        Me.vScrollNotizie.Size = New System.Drawing.Size(17, 84)
        Me.vScrollNotizie.TabIndex = 0
        '
        'lbBackNotizie
        '
        Me.lbBackNotizie.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackNotizie.Location = New System.Drawing.Point(0, 0)
        Me.lbBackNotizie.Name = "lbBackNotizie"
        Me.lbBackNotizie.NTSDbField = ""
        Me.lbBackNotizie.Size = New System.Drawing.Size(500, 84)
        Me.lbBackNotizie.TabIndex = 2
        Me.lbBackNotizie.Tooltip = ""
        Me.lbBackNotizie.UseMnemonic = False
        '
        'pnTopNotizie
        '
        Me.pnTopNotizie.AllowDrop = True
        Me.pnTopNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTopNotizie.Appearance.Options.UseBackColor = True
        Me.pnTopNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTopNotizie.Controls.Add(Me.cmdApri)
        Me.pnTopNotizie.Controls.Add(Me.cmdChiudi)
        Me.pnTopNotizie.Controls.Add(Me.cmdMostraAltreNotizie)
        Me.pnTopNotizie.Controls.Add(Me.lbGray1)
        Me.pnTopNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTopNotizie.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopNotizie.Location = New System.Drawing.Point(0, 0)
        Me.pnTopNotizie.Name = "pnTopNotizie"
        Me.pnTopNotizie.NTSActiveTrasparency = True
        Me.pnTopNotizie.Size = New System.Drawing.Size(500, 36)
        Me.pnTopNotizie.TabIndex = 0
        Me.pnTopNotizie.Text = "NtsPanel2"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdChiudi.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChiudi.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdChiudi.Appearance.Options.UseBackColor = True
        Me.cmdChiudi.Appearance.Options.UseFont = True
        Me.cmdChiudi.Appearance.Options.UseForeColor = True
        Me.cmdChiudi.Image = CType(resources.GetObject("cmdChiudi.Image"), System.Drawing.Image)
        Me.cmdChiudi.ImageText = ""
        Me.cmdChiudi.Location = New System.Drawing.Point(464, 4)
        Me.cmdChiudi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdChiudi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.NTSContextMenu = Nothing
        Me.cmdChiudi.Size = New System.Drawing.Size(33, 29)
        Me.cmdChiudi.TabIndex = 4
        '
        'cmdMostraAltreNotizie
        '
        Me.cmdMostraAltreNotizie.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMostraAltreNotizie.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMostraAltreNotizie.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdMostraAltreNotizie.Appearance.Options.UseBackColor = True
        Me.cmdMostraAltreNotizie.Appearance.Options.UseFont = True
        Me.cmdMostraAltreNotizie.Appearance.Options.UseForeColor = True
        Me.cmdMostraAltreNotizie.Image = CType(resources.GetObject("cmdMostraAltreNotizie.Image"), System.Drawing.Image)
        Me.cmdMostraAltreNotizie.ImageText = ""
        Me.cmdMostraAltreNotizie.Location = New System.Drawing.Point(6, 4)
        Me.cmdMostraAltreNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMostraAltreNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMostraAltreNotizie.Name = "cmdMostraAltreNotizie"
        Me.cmdMostraAltreNotizie.NTSContextMenu = Nothing
        Me.cmdMostraAltreNotizie.Size = New System.Drawing.Size(127, 29)
        Me.cmdMostraAltreNotizie.TabIndex = 2
        Me.cmdMostraAltreNotizie.Text = "Mostra più notizie"
        '
        'lbGray1
        '
        Me.lbGray1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbGray1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGray1.Location = New System.Drawing.Point(0, 0)
        Me.lbGray1.Name = "lbGray1"
        Me.lbGray1.NTSDbField = ""
        Me.lbGray1.Size = New System.Drawing.Size(500, 36)
        Me.lbGray1.TabIndex = 3
        Me.lbGray1.Tooltip = ""
        Me.lbGray1.UseMnemonic = False
        '
        'cmdApri
        '
        Me.cmdApri.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdApri.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApri.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdApri.Appearance.Options.UseBackColor = True
        Me.cmdApri.Appearance.Options.UseFont = True
        Me.cmdApri.Appearance.Options.UseForeColor = True
        Me.cmdApri.ImageText = ""
        Me.cmdApri.Location = New System.Drawing.Point(139, 4)
        Me.cmdApri.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApri.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.NTSContextMenu = Nothing
        Me.cmdApri.Size = New System.Drawing.Size(64, 29)
        Me.cmdApri.TabIndex = 5
        Me.cmdApri.Text = "Apri"
        '
        'NTSXXVISP
        '
        Me.Controls.Add(Me.pnAll)
        Me.Name = "NTSXXVISP"
        Me.Size = New System.Drawing.Size(500, 120)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizie.ResumeLayout(False)
        CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizieFill.ResumeLayout(False)
        CType(Me.pnNotizieScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizieScroll.ResumeLayout(False)
        CType(Me.grNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTopNotizie.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
