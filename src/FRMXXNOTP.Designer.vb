Partial Class FRMXXNOTP
    Inherits SytaVan.FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXNOTP))
        Me.pnAll = New SytaVan.NTSPanel
        Me.lbPage = New SytaVan.NTSLabel
        Me.lbModificheFile = New SytaVan.NTSLabel
        Me.lbSondaggio = New SytaVan.NTSLabel
        Me.lbNuoviCommenti = New SytaVan.NTSLabel
        Me.cbFile9 = New SytaVan.NTSComboBox
        Me.cbFile8 = New SytaVan.NTSComboBox
        Me.cbFile7 = New SytaVan.NTSComboBox
        Me.cbFile6 = New SytaVan.NTSComboBox
        Me.cbFile5 = New SytaVan.NTSComboBox
        Me.cbFile4 = New SytaVan.NTSComboBox
        Me.cbFile3 = New SytaVan.NTSComboBox
        Me.cbFile2 = New SytaVan.NTSComboBox
        Me.cbFile1 = New SytaVan.NTSComboBox
        Me.cbPiace9 = New SytaVan.NTSComboBox
        Me.cbPiace8 = New SytaVan.NTSComboBox
        Me.cbPiace7 = New SytaVan.NTSComboBox
        Me.cbPiace6 = New SytaVan.NTSComboBox
        Me.cbPiace5 = New SytaVan.NTSComboBox
        Me.cbPiace4 = New SytaVan.NTSComboBox
        Me.cbPiace3 = New SytaVan.NTSComboBox
        Me.cbPiace2 = New SytaVan.NTSComboBox
        Me.cbPiace1 = New SytaVan.NTSComboBox
        Me.cbComm9 = New SytaVan.NTSComboBox
        Me.cbComm8 = New SytaVan.NTSComboBox
        Me.cbComm7 = New SytaVan.NTSComboBox
        Me.cbComm6 = New SytaVan.NTSComboBox
        Me.cbComm5 = New SytaVan.NTSComboBox
        Me.cbComm4 = New SytaVan.NTSComboBox
        Me.cbComm3 = New SytaVan.NTSComboBox
        Me.cbComm2 = New SytaVan.NTSComboBox
        Me.cbComm1 = New SytaVan.NTSComboBox
        Me.cmdPrecedente = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdProssimo = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        Me.lbBackAll = New SytaVan.NTSLabel
        Me.ceUser9 = New SytaVan.NTSXXMIUS
        Me.ceUser8 = New SytaVan.NTSXXMIUS
        Me.ceUser7 = New SytaVan.NTSXXMIUS
        Me.ceUser6 = New SytaVan.NTSXXMIUS
        Me.ceUser5 = New SytaVan.NTSXXMIUS
        Me.ceUser4 = New SytaVan.NTSXXMIUS
        Me.ceUser3 = New SytaVan.NTSXXMIUS
        Me.ceUser2 = New SytaVan.NTSXXMIUS
        Me.ceUser1 = New SytaVan.NTSXXMIUS
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.cbFile9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFile1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPiace1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbComm1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnAll.Controls.Add(Me.lbPage)
        Me.pnAll.Controls.Add(Me.lbModificheFile)
        Me.pnAll.Controls.Add(Me.lbSondaggio)
        Me.pnAll.Controls.Add(Me.lbNuoviCommenti)
        Me.pnAll.Controls.Add(Me.cbFile9)
        Me.pnAll.Controls.Add(Me.cbFile8)
        Me.pnAll.Controls.Add(Me.cbFile7)
        Me.pnAll.Controls.Add(Me.cbFile6)
        Me.pnAll.Controls.Add(Me.cbFile5)
        Me.pnAll.Controls.Add(Me.cbFile4)
        Me.pnAll.Controls.Add(Me.cbFile3)
        Me.pnAll.Controls.Add(Me.cbFile2)
        Me.pnAll.Controls.Add(Me.cbFile1)
        Me.pnAll.Controls.Add(Me.cbPiace9)
        Me.pnAll.Controls.Add(Me.cbPiace8)
        Me.pnAll.Controls.Add(Me.cbPiace7)
        Me.pnAll.Controls.Add(Me.cbPiace6)
        Me.pnAll.Controls.Add(Me.cbPiace5)
        Me.pnAll.Controls.Add(Me.cbPiace4)
        Me.pnAll.Controls.Add(Me.cbPiace3)
        Me.pnAll.Controls.Add(Me.cbPiace2)
        Me.pnAll.Controls.Add(Me.cbPiace1)
        Me.pnAll.Controls.Add(Me.cbComm9)
        Me.pnAll.Controls.Add(Me.cbComm8)
        Me.pnAll.Controls.Add(Me.cbComm7)
        Me.pnAll.Controls.Add(Me.cbComm6)
        Me.pnAll.Controls.Add(Me.cbComm5)
        Me.pnAll.Controls.Add(Me.cbComm4)
        Me.pnAll.Controls.Add(Me.cbComm3)
        Me.pnAll.Controls.Add(Me.cbComm2)
        Me.pnAll.Controls.Add(Me.cbComm1)
        Me.pnAll.Controls.Add(Me.ceUser9)
        Me.pnAll.Controls.Add(Me.ceUser8)
        Me.pnAll.Controls.Add(Me.ceUser7)
        Me.pnAll.Controls.Add(Me.ceUser6)
        Me.pnAll.Controls.Add(Me.ceUser5)
        Me.pnAll.Controls.Add(Me.ceUser4)
        Me.pnAll.Controls.Add(Me.ceUser3)
        Me.pnAll.Controls.Add(Me.ceUser2)
        Me.pnAll.Controls.Add(Me.ceUser1)
        Me.pnAll.Controls.Add(Me.cmdPrecedente)
        Me.pnAll.Controls.Add(Me.cmdAnnulla)
        Me.pnAll.Controls.Add(Me.cmdProssimo)
        Me.pnAll.Controls.Add(Me.cmdConferma)
        Me.pnAll.Controls.Add(Me.lbBackAll)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(434, 426)
        Me.pnAll.TabIndex = 5
        Me.pnAll.Text = "NtsPanel1"
        '
        'lbPage
        '
        Me.lbPage.BackColor = System.Drawing.Color.Transparent
        Me.lbPage.Location = New System.Drawing.Point(140, 390)
        Me.lbPage.Name = "lbPage"
        Me.lbPage.NTSDbField = ""
        Me.lbPage.Size = New System.Drawing.Size(153, 13)
        Me.lbPage.TabIndex = 11
        Me.lbPage.Text = "Pagina 1 di 1"
        Me.lbPage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbPage.Tooltip = ""
        Me.lbPage.UseMnemonic = False
        '
        'lbModificheFile
        '
        Me.lbModificheFile.BackColor = System.Drawing.Color.Transparent
        Me.lbModificheFile.Location = New System.Drawing.Point(340, 6)
        Me.lbModificheFile.Name = "lbModificheFile"
        Me.lbModificheFile.NTSDbField = ""
        Me.lbModificheFile.Size = New System.Drawing.Size(88, 13)
        Me.lbModificheFile.TabIndex = 10
        Me.lbModificheFile.Text = "Modifiche file"
        Me.lbModificheFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbModificheFile.Tooltip = ""
        Me.lbModificheFile.UseMnemonic = False
        '
        'lbSondaggio
        '
        Me.lbSondaggio.BackColor = System.Drawing.Color.Transparent
        Me.lbSondaggio.Location = New System.Drawing.Point(249, 6)
        Me.lbSondaggio.Name = "lbSondaggio"
        Me.lbSondaggio.NTSDbField = ""
        Me.lbSondaggio.Size = New System.Drawing.Size(88, 13)
        Me.lbSondaggio.TabIndex = 10
        Me.lbSondaggio.Text = "Sondaggio"
        Me.lbSondaggio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbSondaggio.Tooltip = ""
        Me.lbSondaggio.UseMnemonic = False
        '
        'lbNuoviCommenti
        '
        Me.lbNuoviCommenti.BackColor = System.Drawing.Color.Transparent
        Me.lbNuoviCommenti.Location = New System.Drawing.Point(158, 6)
        Me.lbNuoviCommenti.Name = "lbNuoviCommenti"
        Me.lbNuoviCommenti.NTSDbField = ""
        Me.lbNuoviCommenti.Size = New System.Drawing.Size(88, 13)
        Me.lbNuoviCommenti.TabIndex = 10
        Me.lbNuoviCommenti.Text = "Nuovi commenti"
        Me.lbNuoviCommenti.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbNuoviCommenti.Tooltip = ""
        Me.lbNuoviCommenti.UseMnemonic = False
        '
        'cbFile9
        '
        Me.cbFile9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile9.DataSource = Nothing
        Me.cbFile9.DisplayMember = ""
        Me.cbFile9.Location = New System.Drawing.Point(343, 338)
        Me.cbFile9.Name = "cbFile9"
        Me.cbFile9.NTSDbField = ""
        Me.cbFile9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile9.Properties.DropDownRows = 30
        Me.cbFile9.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile9.SelectedValue = ""
        Me.cbFile9.Size = New System.Drawing.Size(85, 20)
        Me.cbFile9.TabIndex = 9
        Me.cbFile9.ValueMember = ""
        '
        'cbFile8
        '
        Me.cbFile8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile8.DataSource = Nothing
        Me.cbFile8.DisplayMember = ""
        Me.cbFile8.Location = New System.Drawing.Point(343, 300)
        Me.cbFile8.Name = "cbFile8"
        Me.cbFile8.NTSDbField = ""
        Me.cbFile8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile8.Properties.DropDownRows = 30
        Me.cbFile8.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile8.SelectedValue = ""
        Me.cbFile8.Size = New System.Drawing.Size(85, 20)
        Me.cbFile8.TabIndex = 9
        Me.cbFile8.ValueMember = ""
        '
        'cbFile7
        '
        Me.cbFile7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile7.DataSource = Nothing
        Me.cbFile7.DisplayMember = ""
        Me.cbFile7.Location = New System.Drawing.Point(343, 262)
        Me.cbFile7.Name = "cbFile7"
        Me.cbFile7.NTSDbField = ""
        Me.cbFile7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile7.Properties.DropDownRows = 30
        Me.cbFile7.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile7.SelectedValue = ""
        Me.cbFile7.Size = New System.Drawing.Size(85, 20)
        Me.cbFile7.TabIndex = 9
        Me.cbFile7.ValueMember = ""
        '
        'cbFile6
        '
        Me.cbFile6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile6.DataSource = Nothing
        Me.cbFile6.DisplayMember = ""
        Me.cbFile6.Location = New System.Drawing.Point(343, 224)
        Me.cbFile6.Name = "cbFile6"
        Me.cbFile6.NTSDbField = ""
        Me.cbFile6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile6.Properties.DropDownRows = 30
        Me.cbFile6.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile6.SelectedValue = ""
        Me.cbFile6.Size = New System.Drawing.Size(85, 20)
        Me.cbFile6.TabIndex = 9
        Me.cbFile6.ValueMember = ""
        '
        'cbFile5
        '
        Me.cbFile5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile5.DataSource = Nothing
        Me.cbFile5.DisplayMember = ""
        Me.cbFile5.Location = New System.Drawing.Point(343, 186)
        Me.cbFile5.Name = "cbFile5"
        Me.cbFile5.NTSDbField = ""
        Me.cbFile5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile5.Properties.DropDownRows = 30
        Me.cbFile5.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile5.SelectedValue = ""
        Me.cbFile5.Size = New System.Drawing.Size(85, 20)
        Me.cbFile5.TabIndex = 9
        Me.cbFile5.ValueMember = ""
        '
        'cbFile4
        '
        Me.cbFile4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile4.DataSource = Nothing
        Me.cbFile4.DisplayMember = ""
        Me.cbFile4.Location = New System.Drawing.Point(343, 148)
        Me.cbFile4.Name = "cbFile4"
        Me.cbFile4.NTSDbField = ""
        Me.cbFile4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile4.Properties.DropDownRows = 30
        Me.cbFile4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile4.SelectedValue = ""
        Me.cbFile4.Size = New System.Drawing.Size(85, 20)
        Me.cbFile4.TabIndex = 9
        Me.cbFile4.ValueMember = ""
        '
        'cbFile3
        '
        Me.cbFile3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile3.DataSource = Nothing
        Me.cbFile3.DisplayMember = ""
        Me.cbFile3.Location = New System.Drawing.Point(343, 110)
        Me.cbFile3.Name = "cbFile3"
        Me.cbFile3.NTSDbField = ""
        Me.cbFile3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile3.Properties.DropDownRows = 30
        Me.cbFile3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile3.SelectedValue = ""
        Me.cbFile3.Size = New System.Drawing.Size(85, 20)
        Me.cbFile3.TabIndex = 9
        Me.cbFile3.ValueMember = ""
        '
        'cbFile2
        '
        Me.cbFile2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile2.DataSource = Nothing
        Me.cbFile2.DisplayMember = ""
        Me.cbFile2.Location = New System.Drawing.Point(343, 72)
        Me.cbFile2.Name = "cbFile2"
        Me.cbFile2.NTSDbField = ""
        Me.cbFile2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile2.Properties.DropDownRows = 30
        Me.cbFile2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile2.SelectedValue = ""
        Me.cbFile2.Size = New System.Drawing.Size(85, 20)
        Me.cbFile2.TabIndex = 9
        Me.cbFile2.ValueMember = ""
        '
        'cbFile1
        '
        Me.cbFile1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFile1.DataSource = Nothing
        Me.cbFile1.DisplayMember = ""
        Me.cbFile1.Location = New System.Drawing.Point(343, 34)
        Me.cbFile1.Name = "cbFile1"
        Me.cbFile1.NTSDbField = ""
        Me.cbFile1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFile1.Properties.DropDownRows = 30
        Me.cbFile1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbFile1.SelectedValue = ""
        Me.cbFile1.Size = New System.Drawing.Size(85, 20)
        Me.cbFile1.TabIndex = 9
        Me.cbFile1.ValueMember = ""
        '
        'cbPiace9
        '
        Me.cbPiace9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace9.DataSource = Nothing
        Me.cbPiace9.DisplayMember = ""
        Me.cbPiace9.Location = New System.Drawing.Point(252, 338)
        Me.cbPiace9.Name = "cbPiace9"
        Me.cbPiace9.NTSDbField = ""
        Me.cbPiace9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace9.Properties.DropDownRows = 30
        Me.cbPiace9.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace9.SelectedValue = ""
        Me.cbPiace9.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace9.TabIndex = 9
        Me.cbPiace9.ValueMember = ""
        '
        'cbPiace8
        '
        Me.cbPiace8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace8.DataSource = Nothing
        Me.cbPiace8.DisplayMember = ""
        Me.cbPiace8.Location = New System.Drawing.Point(252, 300)
        Me.cbPiace8.Name = "cbPiace8"
        Me.cbPiace8.NTSDbField = ""
        Me.cbPiace8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace8.Properties.DropDownRows = 30
        Me.cbPiace8.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace8.SelectedValue = ""
        Me.cbPiace8.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace8.TabIndex = 9
        Me.cbPiace8.ValueMember = ""
        '
        'cbPiace7
        '
        Me.cbPiace7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace7.DataSource = Nothing
        Me.cbPiace7.DisplayMember = ""
        Me.cbPiace7.Location = New System.Drawing.Point(252, 262)
        Me.cbPiace7.Name = "cbPiace7"
        Me.cbPiace7.NTSDbField = ""
        Me.cbPiace7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace7.Properties.DropDownRows = 30
        Me.cbPiace7.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace7.SelectedValue = ""
        Me.cbPiace7.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace7.TabIndex = 9
        Me.cbPiace7.ValueMember = ""
        '
        'cbPiace6
        '
        Me.cbPiace6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace6.DataSource = Nothing
        Me.cbPiace6.DisplayMember = ""
        Me.cbPiace6.Location = New System.Drawing.Point(252, 224)
        Me.cbPiace6.Name = "cbPiace6"
        Me.cbPiace6.NTSDbField = ""
        Me.cbPiace6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace6.Properties.DropDownRows = 30
        Me.cbPiace6.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace6.SelectedValue = ""
        Me.cbPiace6.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace6.TabIndex = 9
        Me.cbPiace6.ValueMember = ""
        '
        'cbPiace5
        '
        Me.cbPiace5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace5.DataSource = Nothing
        Me.cbPiace5.DisplayMember = ""
        Me.cbPiace5.Location = New System.Drawing.Point(252, 186)
        Me.cbPiace5.Name = "cbPiace5"
        Me.cbPiace5.NTSDbField = ""
        Me.cbPiace5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace5.Properties.DropDownRows = 30
        Me.cbPiace5.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace5.SelectedValue = ""
        Me.cbPiace5.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace5.TabIndex = 9
        Me.cbPiace5.ValueMember = ""
        '
        'cbPiace4
        '
        Me.cbPiace4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace4.DataSource = Nothing
        Me.cbPiace4.DisplayMember = ""
        Me.cbPiace4.Location = New System.Drawing.Point(252, 148)
        Me.cbPiace4.Name = "cbPiace4"
        Me.cbPiace4.NTSDbField = ""
        Me.cbPiace4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace4.Properties.DropDownRows = 30
        Me.cbPiace4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace4.SelectedValue = ""
        Me.cbPiace4.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace4.TabIndex = 9
        Me.cbPiace4.ValueMember = ""
        '
        'cbPiace3
        '
        Me.cbPiace3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace3.DataSource = Nothing
        Me.cbPiace3.DisplayMember = ""
        Me.cbPiace3.Location = New System.Drawing.Point(252, 110)
        Me.cbPiace3.Name = "cbPiace3"
        Me.cbPiace3.NTSDbField = ""
        Me.cbPiace3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace3.Properties.DropDownRows = 30
        Me.cbPiace3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace3.SelectedValue = ""
        Me.cbPiace3.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace3.TabIndex = 9
        Me.cbPiace3.ValueMember = ""
        '
        'cbPiace2
        '
        Me.cbPiace2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace2.DataSource = Nothing
        Me.cbPiace2.DisplayMember = ""
        Me.cbPiace2.Location = New System.Drawing.Point(252, 72)
        Me.cbPiace2.Name = "cbPiace2"
        Me.cbPiace2.NTSDbField = ""
        Me.cbPiace2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace2.Properties.DropDownRows = 30
        Me.cbPiace2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace2.SelectedValue = ""
        Me.cbPiace2.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace2.TabIndex = 9
        Me.cbPiace2.ValueMember = ""
        '
        'cbPiace1
        '
        Me.cbPiace1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbPiace1.DataSource = Nothing
        Me.cbPiace1.DisplayMember = ""
        Me.cbPiace1.Location = New System.Drawing.Point(252, 34)
        Me.cbPiace1.Name = "cbPiace1"
        Me.cbPiace1.NTSDbField = ""
        Me.cbPiace1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbPiace1.Properties.DropDownRows = 30
        Me.cbPiace1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbPiace1.SelectedValue = ""
        Me.cbPiace1.Size = New System.Drawing.Size(85, 20)
        Me.cbPiace1.TabIndex = 9
        Me.cbPiace1.ValueMember = ""
        '
        'cbComm9
        '
        Me.cbComm9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm9.DataSource = Nothing
        Me.cbComm9.DisplayMember = ""
        Me.cbComm9.Location = New System.Drawing.Point(161, 338)
        Me.cbComm9.Name = "cbComm9"
        Me.cbComm9.NTSDbField = ""
        Me.cbComm9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm9.Properties.DropDownRows = 30
        Me.cbComm9.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm9.SelectedValue = ""
        Me.cbComm9.Size = New System.Drawing.Size(85, 20)
        Me.cbComm9.TabIndex = 9
        Me.cbComm9.ValueMember = ""
        '
        'cbComm8
        '
        Me.cbComm8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm8.DataSource = Nothing
        Me.cbComm8.DisplayMember = ""
        Me.cbComm8.Location = New System.Drawing.Point(161, 300)
        Me.cbComm8.Name = "cbComm8"
        Me.cbComm8.NTSDbField = ""
        Me.cbComm8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm8.Properties.DropDownRows = 30
        Me.cbComm8.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm8.SelectedValue = ""
        Me.cbComm8.Size = New System.Drawing.Size(85, 20)
        Me.cbComm8.TabIndex = 9
        Me.cbComm8.ValueMember = ""
        '
        'cbComm7
        '
        Me.cbComm7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm7.DataSource = Nothing
        Me.cbComm7.DisplayMember = ""
        Me.cbComm7.Location = New System.Drawing.Point(161, 262)
        Me.cbComm7.Name = "cbComm7"
        Me.cbComm7.NTSDbField = ""
        Me.cbComm7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm7.Properties.DropDownRows = 30
        Me.cbComm7.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm7.SelectedValue = ""
        Me.cbComm7.Size = New System.Drawing.Size(85, 20)
        Me.cbComm7.TabIndex = 9
        Me.cbComm7.ValueMember = ""
        '
        'cbComm6
        '
        Me.cbComm6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm6.DataSource = Nothing
        Me.cbComm6.DisplayMember = ""
        Me.cbComm6.Location = New System.Drawing.Point(161, 224)
        Me.cbComm6.Name = "cbComm6"
        Me.cbComm6.NTSDbField = ""
        Me.cbComm6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm6.Properties.DropDownRows = 30
        Me.cbComm6.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm6.SelectedValue = ""
        Me.cbComm6.Size = New System.Drawing.Size(85, 20)
        Me.cbComm6.TabIndex = 9
        Me.cbComm6.ValueMember = ""
        '
        'cbComm5
        '
        Me.cbComm5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm5.DataSource = Nothing
        Me.cbComm5.DisplayMember = ""
        Me.cbComm5.Location = New System.Drawing.Point(161, 186)
        Me.cbComm5.Name = "cbComm5"
        Me.cbComm5.NTSDbField = ""
        Me.cbComm5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm5.Properties.DropDownRows = 30
        Me.cbComm5.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm5.SelectedValue = ""
        Me.cbComm5.Size = New System.Drawing.Size(85, 20)
        Me.cbComm5.TabIndex = 9
        Me.cbComm5.ValueMember = ""
        '
        'cbComm4
        '
        Me.cbComm4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm4.DataSource = Nothing
        Me.cbComm4.DisplayMember = ""
        Me.cbComm4.Location = New System.Drawing.Point(161, 148)
        Me.cbComm4.Name = "cbComm4"
        Me.cbComm4.NTSDbField = ""
        Me.cbComm4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm4.Properties.DropDownRows = 30
        Me.cbComm4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm4.SelectedValue = ""
        Me.cbComm4.Size = New System.Drawing.Size(85, 20)
        Me.cbComm4.TabIndex = 9
        Me.cbComm4.ValueMember = ""
        '
        'cbComm3
        '
        Me.cbComm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm3.DataSource = Nothing
        Me.cbComm3.DisplayMember = ""
        Me.cbComm3.Location = New System.Drawing.Point(161, 110)
        Me.cbComm3.Name = "cbComm3"
        Me.cbComm3.NTSDbField = ""
        Me.cbComm3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm3.Properties.DropDownRows = 30
        Me.cbComm3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm3.SelectedValue = ""
        Me.cbComm3.Size = New System.Drawing.Size(85, 20)
        Me.cbComm3.TabIndex = 9
        Me.cbComm3.ValueMember = ""
        '
        'cbComm2
        '
        Me.cbComm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm2.DataSource = Nothing
        Me.cbComm2.DisplayMember = ""
        Me.cbComm2.Location = New System.Drawing.Point(161, 72)
        Me.cbComm2.Name = "cbComm2"
        Me.cbComm2.NTSDbField = ""
        Me.cbComm2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm2.Properties.DropDownRows = 30
        Me.cbComm2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm2.SelectedValue = ""
        Me.cbComm2.Size = New System.Drawing.Size(85, 20)
        Me.cbComm2.TabIndex = 9
        Me.cbComm2.ValueMember = ""
        '
        'cbComm1
        '
        Me.cbComm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComm1.DataSource = Nothing
        Me.cbComm1.DisplayMember = ""
        Me.cbComm1.Location = New System.Drawing.Point(161, 34)
        Me.cbComm1.Name = "cbComm1"
        Me.cbComm1.NTSDbField = ""
        Me.cbComm1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbComm1.Properties.DropDownRows = 30
        Me.cbComm1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbComm1.SelectedValue = ""
        Me.cbComm1.Size = New System.Drawing.Size(85, 20)
        Me.cbComm1.TabIndex = 9
        Me.cbComm1.ValueMember = ""
        '
        'cmdPrecedente
        '
        Me.cmdPrecedente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrecedente.Image = CType(resources.GetObject("cmdPrecedente.Image"), System.Drawing.Image)
        Me.cmdPrecedente.ImageText = ""
        Me.cmdPrecedente.Location = New System.Drawing.Point(5, 371)
        Me.cmdPrecedente.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdPrecedente.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPrecedente.Name = "cmdPrecedente"
        Me.cmdPrecedente.Size = New System.Drawing.Size(50, 50)
        Me.cmdPrecedente.TabIndex = 6
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAnnulla.Image = CType(resources.GetObject("cmdAnnulla.Image"), System.Drawing.Image)
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(59, 371)
        Me.cmdAnnulla.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAnnulla.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 50)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdProssimo
        '
        Me.cmdProssimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProssimo.Image = CType(resources.GetObject("cmdProssimo.Image"), System.Drawing.Image)
        Me.cmdProssimo.ImageText = ""
        Me.cmdProssimo.Location = New System.Drawing.Point(378, 371)
        Me.cmdProssimo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdProssimo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdProssimo.Name = "cmdProssimo"
        Me.cmdProssimo.Size = New System.Drawing.Size(50, 50)
        Me.cmdProssimo.TabIndex = 5
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdConferma.Image = CType(resources.GetObject("cmdConferma.Image"), System.Drawing.Image)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(299, 371)
        Me.cmdConferma.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdConferma.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(75, 50)
        Me.cmdConferma.TabIndex = 5
        Me.cmdConferma.Text = "Conferma"
        '
        'lbBackAll
        '
        Me.lbBackAll.BackColor = System.Drawing.Color.Transparent
        Me.lbBackAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackAll.Location = New System.Drawing.Point(2, 2)
        Me.lbBackAll.Name = "lbBackAll"
        Me.lbBackAll.NTSDbField = ""
        Me.lbBackAll.Size = New System.Drawing.Size(430, 422)
        Me.lbBackAll.TabIndex = 12
        Me.lbBackAll.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbBackAll.Tooltip = ""
        Me.lbBackAll.UseMnemonic = False
        '
        'ceUser9
        '
        Me.ceUser9.AllowDrop = True
        Me.ceUser9.Location = New System.Drawing.Point(5, 331)
        Me.ceUser9.Name = "ceUser9"
        Me.ceUser9.NTSMenu = Nothing
        Me.ceUser9.Size = New System.Drawing.Size(151, 32)
        Me.ceUser9.strNomeCampo = ""
        Me.ceUser9.TabIndex = 8
        Me.ceUser9.tlbNotifiche = Nothing
        Me.ceUser9.Visible = False
        '
        'ceUser8
        '
        Me.ceUser8.AllowDrop = True
        Me.ceUser8.Location = New System.Drawing.Point(5, 293)
        Me.ceUser8.Name = "ceUser8"
        Me.ceUser8.NTSMenu = Nothing
        Me.ceUser8.Size = New System.Drawing.Size(151, 32)
        Me.ceUser8.strNomeCampo = ""
        Me.ceUser8.TabIndex = 8
        Me.ceUser8.tlbNotifiche = Nothing
        Me.ceUser8.Visible = False
        '
        'ceUser7
        '
        Me.ceUser7.AllowDrop = True
        Me.ceUser7.Location = New System.Drawing.Point(5, 255)
        Me.ceUser7.Name = "ceUser7"
        Me.ceUser7.NTSMenu = Nothing
        Me.ceUser7.Size = New System.Drawing.Size(151, 32)
        Me.ceUser7.strNomeCampo = ""
        Me.ceUser7.TabIndex = 8
        Me.ceUser7.tlbNotifiche = Nothing
        Me.ceUser7.Visible = False
        '
        'ceUser6
        '
        Me.ceUser6.AllowDrop = True
        Me.ceUser6.Location = New System.Drawing.Point(5, 217)
        Me.ceUser6.Name = "ceUser6"
        Me.ceUser6.NTSMenu = Nothing
        Me.ceUser6.Size = New System.Drawing.Size(151, 32)
        Me.ceUser6.strNomeCampo = ""
        Me.ceUser6.TabIndex = 8
        Me.ceUser6.tlbNotifiche = Nothing
        Me.ceUser6.Visible = False
        '
        'ceUser5
        '
        Me.ceUser5.AllowDrop = True
        Me.ceUser5.Location = New System.Drawing.Point(5, 179)
        Me.ceUser5.Name = "ceUser5"
        Me.ceUser5.NTSMenu = Nothing
        Me.ceUser5.Size = New System.Drawing.Size(151, 32)
        Me.ceUser5.strNomeCampo = ""
        Me.ceUser5.TabIndex = 8
        Me.ceUser5.tlbNotifiche = Nothing
        Me.ceUser5.Visible = False
        '
        'ceUser4
        '
        Me.ceUser4.AllowDrop = True
        Me.ceUser4.Location = New System.Drawing.Point(5, 141)
        Me.ceUser4.Name = "ceUser4"
        Me.ceUser4.NTSMenu = Nothing
        Me.ceUser4.Size = New System.Drawing.Size(151, 32)
        Me.ceUser4.strNomeCampo = ""
        Me.ceUser4.TabIndex = 8
        Me.ceUser4.tlbNotifiche = Nothing
        Me.ceUser4.Visible = False
        '
        'ceUser3
        '
        Me.ceUser3.AllowDrop = True
        Me.ceUser3.Location = New System.Drawing.Point(5, 103)
        Me.ceUser3.Name = "ceUser3"
        Me.ceUser3.NTSMenu = Nothing
        Me.ceUser3.Size = New System.Drawing.Size(151, 32)
        Me.ceUser3.strNomeCampo = ""
        Me.ceUser3.TabIndex = 8
        Me.ceUser3.tlbNotifiche = Nothing
        Me.ceUser3.Visible = False
        '
        'ceUser2
        '
        Me.ceUser2.AllowDrop = True
        Me.ceUser2.Location = New System.Drawing.Point(5, 65)
        Me.ceUser2.Name = "ceUser2"
        Me.ceUser2.NTSMenu = Nothing
        Me.ceUser2.Size = New System.Drawing.Size(151, 32)
        Me.ceUser2.strNomeCampo = ""
        Me.ceUser2.TabIndex = 8
        Me.ceUser2.tlbNotifiche = Nothing
        Me.ceUser2.Visible = False
        '
        'ceUser1
        '
        Me.ceUser1.AllowDrop = True
        Me.ceUser1.Location = New System.Drawing.Point(5, 27)
        Me.ceUser1.Name = "ceUser1"
        Me.ceUser1.NTSMenu = Nothing
        Me.ceUser1.Size = New System.Drawing.Size(151, 32)
        Me.ceUser1.strNomeCampo = ""
        Me.ceUser1.TabIndex = 8
        Me.ceUser1.tlbNotifiche = Nothing
        Me.ceUser1.Visible = False
        '
        'FRMXXNOTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(434, 426)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMXXNOTP"
        Me.Text = "NOTIFICHE UTENTI PER POST"
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.cbFile9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFile1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPiace1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbComm1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents cmdPrecedente As SytaVan.NTSButton
    Public WithEvents cmdProssimo As SytaVan.NTSButton
    Public WithEvents lbModificheFile As SytaVan.NTSLabel
    Public WithEvents lbSondaggio As SytaVan.NTSLabel
    Public WithEvents lbNuoviCommenti As SytaVan.NTSLabel
    Public WithEvents cbFile1 As SytaVan.NTSComboBox
    Public WithEvents cbPiace1 As SytaVan.NTSComboBox
    Public WithEvents cbComm1 As SytaVan.NTSComboBox
    Public WithEvents ceUser1 As SytaVan.NTSXXMIUS
    Public WithEvents cbFile9 As SytaVan.NTSComboBox
    Public WithEvents cbFile8 As SytaVan.NTSComboBox
    Public WithEvents cbFile7 As SytaVan.NTSComboBox
    Public WithEvents cbFile6 As SytaVan.NTSComboBox
    Public WithEvents cbFile5 As SytaVan.NTSComboBox
    Public WithEvents cbFile4 As SytaVan.NTSComboBox
    Public WithEvents cbFile3 As SytaVan.NTSComboBox
    Public WithEvents cbFile2 As SytaVan.NTSComboBox
    Public WithEvents cbPiace9 As SytaVan.NTSComboBox
    Public WithEvents cbPiace8 As SytaVan.NTSComboBox
    Public WithEvents cbPiace7 As SytaVan.NTSComboBox
    Public WithEvents cbPiace6 As SytaVan.NTSComboBox
    Public WithEvents cbPiace5 As SytaVan.NTSComboBox
    Public WithEvents cbPiace4 As SytaVan.NTSComboBox
    Public WithEvents cbPiace3 As SytaVan.NTSComboBox
    Public WithEvents cbPiace2 As SytaVan.NTSComboBox
    Public WithEvents cbComm9 As SytaVan.NTSComboBox
    Public WithEvents cbComm8 As SytaVan.NTSComboBox
    Public WithEvents cbComm7 As SytaVan.NTSComboBox
    Public WithEvents cbComm6 As SytaVan.NTSComboBox
    Public WithEvents cbComm5 As SytaVan.NTSComboBox
    Public WithEvents cbComm4 As SytaVan.NTSComboBox
    Public WithEvents cbComm3 As SytaVan.NTSComboBox
    Public WithEvents cbComm2 As SytaVan.NTSComboBox
    Public WithEvents ceUser9 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser8 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser7 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser6 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser5 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser4 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser3 As SytaVan.NTSXXMIUS
    Public WithEvents ceUser2 As SytaVan.NTSXXMIUS
    Public WithEvents lbPage As SytaVan.NTSLabel
    Public WithEvents lbBackAll As SytaVan.NTSLabel
End Class
