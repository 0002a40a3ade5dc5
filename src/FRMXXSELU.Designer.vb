Partial Class FRMXXSELU
    Inherits FRM__CHIL

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Variabili Form"
    Public WithEvents pnAll As NTSPanel
    Public WithEvents pnFill As NTSPanel
    Public WithEvents pnBottom As NTSPanel
    Public WithEvents pnTop As NTSPanel
    Public WithEvents grvUser As NTSGridView
    Public WithEvents grUser As NTSGrid
    Public WithEvents grSelect As NTSGrid
    Public WithEvents cmdRemove As NTSButton
    Public WithEvents lbLista As NTSLabel
    Public WithEvents lbCerca As NTSLabel
    Public WithEvents edCerca As NTSTextBoxStr
    Public WithEvents cmdAdd As NTSButton
    Public WithEvents xx_descrel As NTSGridColumn
    Public WithEvents cbLista As NTSComboBox
    Public WithEvents xx_descsel As NTSGridColumn
    Public WithEvents xx_selsel As NTSGridColumn
    Public WithEvents grvSelect As NTSGridView
    Public WithEvents GridColumn11 As NTSGridColumn
    Public WithEvents xx_selrel As NTSGridColumn
    Public WithEvents cmdDeselSel As NTSButton
    Public WithEvents cmdSelSel As NTSButton
    Public WithEvents cmdOk As NTSButton
    Public WithEvents cmdEsci As NTSButton
    Public WithEvents cmdDeselUser As NTSButton
    Public WithEvents cmdSelUser As NTSButton
#End Region

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXSELU))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.cmdRemove = New SytaVan.NTSButton
        Me.cmdAdd = New SytaVan.NTSButton
        Me.grSelect = New SytaVan.NTSGrid
        Me.grvSelect = New SytaVan.NTSGridView
        Me.xx_descsel = New SytaVan.NTSGridColumn
        Me.xx_selsel = New SytaVan.NTSGridColumn
        Me.grUser = New SytaVan.NTSGrid
        Me.grvUser = New SytaVan.NTSGridView
        Me.xx_descrel = New SytaVan.NTSGridColumn
        Me.xx_selrel = New SytaVan.NTSGridColumn
        Me.pnBottom = New SytaVan.NTSPanel
        Me.cmdDeselUser = New SytaVan.NTSButton
        Me.cmdDeselSel = New SytaVan.NTSButton
        Me.cmdSelUser = New SytaVan.NTSButton
        Me.cmdSelSel = New SytaVan.NTSButton
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdEsci = New SytaVan.NTSButton
        Me.pnTop = New SytaVan.NTSPanel
        Me.cbLista = New SytaVan.NTSComboBox
        Me.lbLista = New SytaVan.NTSLabel
        Me.lbCerca = New SytaVan.NTSLabel
        Me.edCerca = New SytaVan.NTSTextBoxStr
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.grSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBottom.SuspendLayout()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.cbLista.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCerca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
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
        Me.pnAll.Controls.Add(Me.pnFill)
        Me.pnAll.Controls.Add(Me.pnBottom)
        Me.pnAll.Controls.Add(Me.pnTop)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(794, 528)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFill.Controls.Add(Me.cmdRemove)
        Me.pnFill.Controls.Add(Me.cmdAdd)
        Me.pnFill.Controls.Add(Me.grSelect)
        Me.pnFill.Controls.Add(Me.grUser)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFill.Location = New System.Drawing.Point(0, 31)
        Me.pnFill.Name = "pnFill"
        Me.pnFill.Size = New System.Drawing.Size(794, 449)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "NtsPanel2"
        '
        'cmdRemove
        '
        Me.cmdRemove.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdRemove.Appearance.Options.UseBackColor = True
        Me.cmdRemove.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.ImageText = ""
        Me.cmdRemove.Location = New System.Drawing.Point(366, 235)
        Me.cmdRemove.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRemove.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(61, 42)
        Me.cmdRemove.TabIndex = 3
        '
        'cmdAdd
        '
        Me.cmdAdd.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdAdd.Appearance.Options.UseBackColor = True
        Me.cmdAdd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageText = ""
        Me.cmdAdd.Location = New System.Drawing.Point(366, 182)
        Me.cmdAdd.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAdd.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(61, 42)
        Me.cmdAdd.TabIndex = 2
        '
        'grSelect
        '
        Me.grSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.grSelect.EmbeddedNavigator.Name = ""
        Me.grSelect.Location = New System.Drawing.Point(434, 0)
        Me.grSelect.MainView = Me.grvSelect
        Me.grSelect.Name = "grSelect"
        Me.grSelect.Size = New System.Drawing.Size(360, 449)
        Me.grSelect.TabIndex = 1
        Me.grSelect.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSelect})
        '
        'grvSelect
        '
        Me.grvSelect.ActiveFilterEnabled = False
        Me.grvSelect.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_descsel, Me.xx_selsel})
        Me.grvSelect.Enabled = True
        Me.grvSelect.GridControl = Me.grSelect
        Me.grvSelect.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvSelect.Name = "grvSelect"
        Me.grvSelect.NTSAllowDelete = True
        Me.grvSelect.NTSAllowInsert = True
        Me.grvSelect.NTSAllowUpdate = True
        Me.grvSelect.NTSMenuContext = Nothing
        Me.grvSelect.OptionsCustomization.AllowRowSizing = True
        Me.grvSelect.OptionsFilter.AllowFilterEditor = False
        Me.grvSelect.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvSelect.OptionsNavigation.UseTabKey = False
        Me.grvSelect.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvSelect.OptionsView.ColumnAutoWidth = False
        Me.grvSelect.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvSelect.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvSelect.OptionsView.ShowGroupPanel = False
        Me.grvSelect.RowHeight = 14
        '
        'xx_descsel
        '
        Me.xx_descsel.AppearanceCell.Options.UseBackColor = True
        Me.xx_descsel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_descsel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_descsel.Caption = "Utenti Selezionati"
        Me.xx_descsel.Enabled = True
        Me.xx_descsel.FieldName = "xx_descsel"
        Me.xx_descsel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_descsel.Name = "xx_descsel"
        Me.xx_descsel.NTSRepositoryComboBox = Nothing
        Me.xx_descsel.NTSRepositoryItemCheck = Nothing
        Me.xx_descsel.NTSRepositoryItemMemo = Nothing
        Me.xx_descsel.NTSRepositoryItemText = Nothing
        Me.xx_descsel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_descsel.OptionsFilter.AllowFilter = False
        Me.xx_descsel.Visible = True
        Me.xx_descsel.VisibleIndex = 1
        '
        'xx_selsel
        '
        Me.xx_selsel.AppearanceCell.Options.UseBackColor = True
        Me.xx_selsel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_selsel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_selsel.Caption = "Sel."
        Me.xx_selsel.Enabled = True
        Me.xx_selsel.FieldName = "xx_selsel"
        Me.xx_selsel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_selsel.Name = "xx_selsel"
        Me.xx_selsel.NTSRepositoryComboBox = Nothing
        Me.xx_selsel.NTSRepositoryItemCheck = Nothing
        Me.xx_selsel.NTSRepositoryItemMemo = Nothing
        Me.xx_selsel.NTSRepositoryItemText = Nothing
        Me.xx_selsel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_selsel.OptionsFilter.AllowFilter = False
        Me.xx_selsel.Visible = True
        Me.xx_selsel.VisibleIndex = 0
        '
        'grUser
        '
        Me.grUser.Dock = System.Windows.Forms.DockStyle.Left
        Me.grUser.EmbeddedNavigator.Name = ""
        Me.grUser.Location = New System.Drawing.Point(0, 0)
        Me.grUser.MainView = Me.grvUser
        Me.grUser.Name = "grUser"
        Me.grUser.Size = New System.Drawing.Size(360, 449)
        Me.grUser.TabIndex = 0
        Me.grUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUser})
        '
        'grvUser
        '
        Me.grvUser.ActiveFilterEnabled = False
        Me.grvUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_descrel, Me.xx_selrel})
        Me.grvUser.Enabled = True
        Me.grvUser.GridControl = Me.grUser
        Me.grvUser.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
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
        'xx_descrel
        '
        Me.xx_descrel.AppearanceCell.Options.UseBackColor = True
        Me.xx_descrel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_descrel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_descrel.Caption = "Relazioni trovate"
        Me.xx_descrel.Enabled = True
        Me.xx_descrel.FieldName = "xx_descrel"
        Me.xx_descrel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_descrel.Name = "xx_descrel"
        Me.xx_descrel.NTSRepositoryComboBox = Nothing
        Me.xx_descrel.NTSRepositoryItemCheck = Nothing
        Me.xx_descrel.NTSRepositoryItemMemo = Nothing
        Me.xx_descrel.NTSRepositoryItemText = Nothing
        Me.xx_descrel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_descrel.OptionsFilter.AllowFilter = False
        Me.xx_descrel.Visible = True
        Me.xx_descrel.VisibleIndex = 1
        '
        'xx_selrel
        '
        Me.xx_selrel.AppearanceCell.Options.UseBackColor = True
        Me.xx_selrel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_selrel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_selrel.Caption = "Sel."
        Me.xx_selrel.Enabled = True
        Me.xx_selrel.FieldName = "xx_selrel"
        Me.xx_selrel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_selrel.Name = "xx_selrel"
        Me.xx_selrel.NTSRepositoryComboBox = Nothing
        Me.xx_selrel.NTSRepositoryItemCheck = Nothing
        Me.xx_selrel.NTSRepositoryItemMemo = Nothing
        Me.xx_selrel.NTSRepositoryItemText = Nothing
        Me.xx_selrel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_selrel.OptionsFilter.AllowFilter = False
        Me.xx_selrel.Visible = True
        Me.xx_selrel.VisibleIndex = 0
        '
        'pnBottom
        '
        Me.pnBottom.AllowDrop = True
        Me.pnBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBottom.Appearance.Options.UseBackColor = True
        Me.pnBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBottom.Controls.Add(Me.cmdDeselUser)
        Me.pnBottom.Controls.Add(Me.cmdDeselSel)
        Me.pnBottom.Controls.Add(Me.cmdSelUser)
        Me.pnBottom.Controls.Add(Me.cmdSelSel)
        Me.pnBottom.Controls.Add(Me.cmdOk)
        Me.pnBottom.Controls.Add(Me.cmdEsci)
        Me.pnBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnBottom.Location = New System.Drawing.Point(0, 480)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.Size = New System.Drawing.Size(794, 48)
        Me.pnBottom.TabIndex = 3
        Me.pnBottom.Text = "NtsPanel2"
        '
        'cmdDeselUser
        '
        Me.cmdDeselUser.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdDeselUser.Appearance.Options.UseBackColor = True
        Me.cmdDeselUser.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdDeselUser.Image = CType(resources.GetObject("cmdDeselUser.Image"), System.Drawing.Image)
        Me.cmdDeselUser.ImageText = ""
        Me.cmdDeselUser.Location = New System.Drawing.Point(183, 3)
        Me.cmdDeselUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdDeselUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDeselUser.Name = "cmdDeselUser"
        Me.cmdDeselUser.Size = New System.Drawing.Size(50, 42)
        Me.cmdDeselUser.TabIndex = 6
        '
        'cmdDeselSel
        '
        Me.cmdDeselSel.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdDeselSel.Appearance.Options.UseBackColor = True
        Me.cmdDeselSel.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdDeselSel.Image = CType(resources.GetObject("cmdDeselSel.Image"), System.Drawing.Image)
        Me.cmdDeselSel.ImageText = ""
        Me.cmdDeselSel.Location = New System.Drawing.Point(618, 3)
        Me.cmdDeselSel.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdDeselSel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDeselSel.Name = "cmdDeselSel"
        Me.cmdDeselSel.Size = New System.Drawing.Size(50, 42)
        Me.cmdDeselSel.TabIndex = 6
        '
        'cmdSelUser
        '
        Me.cmdSelUser.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdSelUser.Appearance.Options.UseBackColor = True
        Me.cmdSelUser.Appearance.Options.UseTextOptions = True
        Me.cmdSelUser.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdSelUser.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.cmdSelUser.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdSelUser.Image = CType(resources.GetObject("cmdSelUser.Image"), System.Drawing.Image)
        Me.cmdSelUser.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdSelUser.ImageText = ""
        Me.cmdSelUser.Location = New System.Drawing.Point(127, 3)
        Me.cmdSelUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSelUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSelUser.Name = "cmdSelUser"
        Me.cmdSelUser.Size = New System.Drawing.Size(50, 42)
        Me.cmdSelUser.TabIndex = 4
        '
        'cmdSelSel
        '
        Me.cmdSelSel.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdSelSel.Appearance.Options.UseBackColor = True
        Me.cmdSelSel.Appearance.Options.UseTextOptions = True
        Me.cmdSelSel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdSelSel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.cmdSelSel.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdSelSel.Image = CType(resources.GetObject("cmdSelSel.Image"), System.Drawing.Image)
        Me.cmdSelSel.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdSelSel.ImageText = ""
        Me.cmdSelSel.Location = New System.Drawing.Point(562, 3)
        Me.cmdSelSel.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSelSel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSelSel.Name = "cmdSelSel"
        Me.cmdSelSel.Size = New System.Drawing.Size(50, 42)
        Me.cmdSelSel.TabIndex = 4
        '
        'cmdOk
        '
        Me.cmdOk.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdOk.Appearance.Options.UseBackColor = True
        Me.cmdOk.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(730, 3)
        Me.cmdOk.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(61, 42)
        Me.cmdOk.TabIndex = 5
        '
        'cmdEsci
        '
        Me.cmdEsci.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdEsci.Appearance.Options.UseBackColor = True
        Me.cmdEsci.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdEsci.Image = CType(resources.GetObject("cmdEsci.Image"), System.Drawing.Image)
        Me.cmdEsci.ImageText = ""
        Me.cmdEsci.Location = New System.Drawing.Point(3, 3)
        Me.cmdEsci.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdEsci.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(61, 42)
        Me.cmdEsci.TabIndex = 4
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.cbLista)
        Me.pnTop.Controls.Add(Me.lbLista)
        Me.pnTop.Controls.Add(Me.lbCerca)
        Me.pnTop.Controls.Add(Me.edCerca)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(794, 31)
        Me.pnTop.TabIndex = 1
        Me.pnTop.Text = "NtsPanel2"
        '
        'cbLista
        '
        Me.cbLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbLista.DataSource = Nothing
        Me.cbLista.DisplayMember = ""
        Me.cbLista.Location = New System.Drawing.Point(561, 3)
        Me.cbLista.Name = "cbLista"
        Me.cbLista.NTSDbField = ""
        Me.cbLista.Properties.AutoHeight = False
        Me.cbLista.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbLista.Properties.DropDownRows = 30
        Me.cbLista.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbLista.SelectedValue = ""
        Me.cbLista.Size = New System.Drawing.Size(229, 24)
        Me.cbLista.TabIndex = 3
        Me.cbLista.ValueMember = ""
        '
        'lbLista
        '
        Me.lbLista.AutoSize = True
        Me.lbLista.BackColor = System.Drawing.Color.Transparent
        Me.lbLista.Location = New System.Drawing.Point(504, 9)
        Me.lbLista.Name = "lbLista"
        Me.lbLista.NTSDbField = ""
        Me.lbLista.Size = New System.Drawing.Size(51, 13)
        Me.lbLista.TabIndex = 2
        Me.lbLista.Text = "nella lista"
        Me.lbLista.Tooltip = ""
        Me.lbLista.UseMnemonic = False
        '
        'lbCerca
        '
        Me.lbCerca.AutoSize = True
        Me.lbCerca.BackColor = System.Drawing.Color.Transparent
        Me.lbCerca.Location = New System.Drawing.Point(3, 9)
        Me.lbCerca.Name = "lbCerca"
        Me.lbCerca.NTSDbField = ""
        Me.lbCerca.Size = New System.Drawing.Size(35, 13)
        Me.lbCerca.TabIndex = 1
        Me.lbCerca.Text = "Cerca"
        Me.lbCerca.Tooltip = ""
        Me.lbCerca.UseMnemonic = False
        '
        'edCerca
        '
        Me.edCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCerca.Location = New System.Drawing.Point(44, 3)
        Me.edCerca.Name = "edCerca"
        Me.edCerca.NTSDbField = ""
        Me.edCerca.NTSForzaVisZoom = False
        Me.edCerca.NTSOldValue = ""
        Me.edCerca.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCerca.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCerca.Properties.AutoHeight = False
        Me.edCerca.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCerca.Properties.MaxLength = 65536
        Me.edCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCerca.Size = New System.Drawing.Size(454, 24)
        Me.edCerca.TabIndex = 0
        '
        'FRMXXSELU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(794, 528)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMXXSELU"
        Me.Text = "SELEZIONA UTENTI"
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.grSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBottom.ResumeLayout(False)
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.cbLista.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCerca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
