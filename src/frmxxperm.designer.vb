Partial Class FRMXXPERM
    Inherits SytaVan.FRM__CHIL
    
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.pnAll = New SytaVan.NTSPanel
        Me.frmNotifiche = New SytaVan.NTSGroupBox
        Me.cbSpt_notifyfile = New SytaVan.NTSComboBox
        Me.lbModFile = New SytaVan.NTSLabel
        Me.cbSpt_notifymsg = New SytaVan.NTSComboBox
        Me.lbNuovoMessaggio = New SytaVan.NTSLabel
        Me.cbSpt_notifycomm = New SytaVan.NTSComboBox
        Me.lbCommentiPost = New SytaVan.NTSLabel
        Me.cbSpt_notifylike = New SytaVan.NTSComboBox
        Me.lbPiace = New SytaVan.NTSLabel
        Me.cbSpt_notifypost = New SytaVan.NTSComboBox
        Me.lbCreaPost = New SytaVan.NTSLabel
        Me.frmPermessi = New SytaVan.NTSGroupBox
        Me.cbSpt_canilike = New SytaVan.NTSComboBox
        Me.lbSondaggio = New SytaVan.NTSLabel
        Me.cbSpt_canmodi = New SytaVan.NTSComboBox
        Me.lbFile = New SytaVan.NTSLabel
        Me.cbSpt_cancomm = New SytaVan.NTSComboBox
        Me.lbCommenta = New SytaVan.NTSLabel
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.frmNotifiche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNotifiche.SuspendLayout()
        CType(Me.cbSpt_notifyfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_notifymsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_notifycomm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_notifylike.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_notifypost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frmPermessi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmPermessi.SuspendLayout()
        CType(Me.cbSpt_canilike.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_canmodi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSpt_cancomm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnAll.Controls.Add(Me.frmNotifiche)
        Me.pnAll.Controls.Add(Me.frmPermessi)
        Me.pnAll.Controls.Add(Me.cmdAnnulla)
        Me.pnAll.Controls.Add(Me.cmdConferma)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = False
        Me.pnAll.Size = New System.Drawing.Size(292, 283)
        Me.pnAll.TabIndex = 5
        Me.pnAll.Text = "NtsPanel1"
        '
        'frmNotifiche
        '
        Me.frmNotifiche.AllowDrop = True
        Me.frmNotifiche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frmNotifiche.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.frmNotifiche.Appearance.Options.UseBackColor = True
        Me.frmNotifiche.Controls.Add(Me.cbSpt_notifyfile)
        Me.frmNotifiche.Controls.Add(Me.lbModFile)
        Me.frmNotifiche.Controls.Add(Me.cbSpt_notifymsg)
        Me.frmNotifiche.Controls.Add(Me.lbNuovoMessaggio)
        Me.frmNotifiche.Controls.Add(Me.cbSpt_notifycomm)
        Me.frmNotifiche.Controls.Add(Me.lbCommentiPost)
        Me.frmNotifiche.Controls.Add(Me.cbSpt_notifylike)
        Me.frmNotifiche.Controls.Add(Me.lbPiace)
        Me.frmNotifiche.Controls.Add(Me.cbSpt_notifypost)
        Me.frmNotifiche.Controls.Add(Me.lbCreaPost)
        Me.frmNotifiche.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmNotifiche.Location = New System.Drawing.Point(5, 106)
        Me.frmNotifiche.Name = "frmNotifiche"
        Me.frmNotifiche.Size = New System.Drawing.Size(282, 145)
        Me.frmNotifiche.TabIndex = 11
        Me.frmNotifiche.Text = "Invio e-mail di notifica quando:"
        '
        'cbSpt_notifyfile
        '
        Me.cbSpt_notifyfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_notifyfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_notifyfile.DataSource = Nothing
        Me.cbSpt_notifyfile.DisplayMember = ""
        Me.cbSpt_notifyfile.Location = New System.Drawing.Point(166, 95)
        Me.cbSpt_notifyfile.Name = "cbSpt_notifyfile"
        Me.cbSpt_notifyfile.NTSDbField = ""
        Me.cbSpt_notifyfile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_notifyfile.Properties.DropDownRows = 30
        Me.cbSpt_notifyfile.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_notifyfile.SelectedValue = ""
        Me.cbSpt_notifyfile.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_notifyfile.TabIndex = 8
        Me.cbSpt_notifyfile.ValueMember = ""
        '
        'lbModFile
        '
        Me.lbModFile.AutoSize = True
        Me.lbModFile.BackColor = System.Drawing.Color.Transparent
        Me.lbModFile.Location = New System.Drawing.Point(3, 98)
        Me.lbModFile.Name = "lbModFile"
        Me.lbModFile.NTSDbField = ""
        Me.lbModFile.Size = New System.Drawing.Size(104, 13)
        Me.lbModFile.TabIndex = 7
        Me.lbModFile.Text = "Modifichi un allegato"
        Me.lbModFile.Tooltip = ""
        Me.lbModFile.UseMnemonic = False
        '
        'cbSpt_notifymsg
        '
        Me.cbSpt_notifymsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_notifymsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_notifymsg.DataSource = Nothing
        Me.cbSpt_notifymsg.DisplayMember = ""
        Me.cbSpt_notifymsg.Location = New System.Drawing.Point(166, 119)
        Me.cbSpt_notifymsg.Name = "cbSpt_notifymsg"
        Me.cbSpt_notifymsg.NTSDbField = ""
        Me.cbSpt_notifymsg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_notifymsg.Properties.DropDownRows = 30
        Me.cbSpt_notifymsg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_notifymsg.SelectedValue = ""
        Me.cbSpt_notifymsg.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_notifymsg.TabIndex = 9
        Me.cbSpt_notifymsg.ValueMember = ""
        '
        'lbNuovoMessaggio
        '
        Me.lbNuovoMessaggio.AutoSize = True
        Me.lbNuovoMessaggio.BackColor = System.Drawing.Color.Transparent
        Me.lbNuovoMessaggio.Location = New System.Drawing.Point(3, 122)
        Me.lbNuovoMessaggio.Name = "lbNuovoMessaggio"
        Me.lbNuovoMessaggio.NTSDbField = ""
        Me.lbNuovoMessaggio.Size = New System.Drawing.Size(128, 13)
        Me.lbNuovoMessaggio.TabIndex = 6
        Me.lbNuovoMessaggio.Text = "Invii un nuovo messaggio"
        Me.lbNuovoMessaggio.Tooltip = ""
        Me.lbNuovoMessaggio.UseMnemonic = False
        '
        'cbSpt_notifycomm
        '
        Me.cbSpt_notifycomm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_notifycomm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_notifycomm.DataSource = Nothing
        Me.cbSpt_notifycomm.DisplayMember = ""
        Me.cbSpt_notifycomm.Location = New System.Drawing.Point(166, 47)
        Me.cbSpt_notifycomm.Name = "cbSpt_notifycomm"
        Me.cbSpt_notifycomm.NTSDbField = ""
        Me.cbSpt_notifycomm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_notifycomm.Properties.DropDownRows = 30
        Me.cbSpt_notifycomm.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_notifycomm.SelectedValue = ""
        Me.cbSpt_notifycomm.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_notifycomm.TabIndex = 4
        Me.cbSpt_notifycomm.ValueMember = ""
        '
        'lbCommentiPost
        '
        Me.lbCommentiPost.AutoSize = True
        Me.lbCommentiPost.BackColor = System.Drawing.Color.Transparent
        Me.lbCommentiPost.Location = New System.Drawing.Point(3, 50)
        Me.lbCommentiPost.Name = "lbCommentiPost"
        Me.lbCommentiPost.NTSDbField = ""
        Me.lbCommentiPost.Size = New System.Drawing.Size(93, 13)
        Me.lbCommentiPost.TabIndex = 3
        Me.lbCommentiPost.Text = "Commenti un post"
        Me.lbCommentiPost.Tooltip = ""
        Me.lbCommentiPost.UseMnemonic = False
        '
        'cbSpt_notifylike
        '
        Me.cbSpt_notifylike.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_notifylike.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_notifylike.DataSource = Nothing
        Me.cbSpt_notifylike.DisplayMember = ""
        Me.cbSpt_notifylike.Location = New System.Drawing.Point(166, 71)
        Me.cbSpt_notifylike.Name = "cbSpt_notifylike"
        Me.cbSpt_notifylike.NTSDbField = ""
        Me.cbSpt_notifylike.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_notifylike.Properties.DropDownRows = 30
        Me.cbSpt_notifylike.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_notifylike.SelectedValue = ""
        Me.cbSpt_notifylike.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_notifylike.TabIndex = 5
        Me.cbSpt_notifylike.ValueMember = ""
        '
        'lbPiace
        '
        Me.lbPiace.AutoSize = True
        Me.lbPiace.BackColor = System.Drawing.Color.Transparent
        Me.lbPiace.Location = New System.Drawing.Point(3, 74)
        Me.lbPiace.Name = "lbPiace"
        Me.lbPiace.NTSDbField = ""
        Me.lbPiace.Size = New System.Drawing.Size(114, 13)
        Me.lbPiace.TabIndex = 3
        Me.lbPiace.Text = "Premi su ""Si\No\Forse"""
        Me.lbPiace.Tooltip = ""
        Me.lbPiace.UseMnemonic = False
        '
        'cbSpt_notifypost
        '
        Me.cbSpt_notifypost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_notifypost.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_notifypost.DataSource = Nothing
        Me.cbSpt_notifypost.DisplayMember = ""
        Me.cbSpt_notifypost.Location = New System.Drawing.Point(166, 23)
        Me.cbSpt_notifypost.Name = "cbSpt_notifypost"
        Me.cbSpt_notifypost.NTSDbField = ""
        Me.cbSpt_notifypost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_notifypost.Properties.DropDownRows = 30
        Me.cbSpt_notifypost.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_notifypost.SelectedValue = ""
        Me.cbSpt_notifypost.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_notifypost.TabIndex = 1
        Me.cbSpt_notifypost.ValueMember = ""
        '
        'lbCreaPost
        '
        Me.lbCreaPost.AutoSize = True
        Me.lbCreaPost.BackColor = System.Drawing.Color.Transparent
        Me.lbCreaPost.Location = New System.Drawing.Point(3, 26)
        Me.lbCreaPost.Name = "lbCreaPost"
        Me.lbCreaPost.NTSDbField = ""
        Me.lbCreaPost.Size = New System.Drawing.Size(98, 13)
        Me.lbCreaPost.TabIndex = 0
        Me.lbCreaPost.Text = "Crei un nuovo post"
        Me.lbCreaPost.Tooltip = ""
        Me.lbCreaPost.UseMnemonic = False
        '
        'frmPermessi
        '
        Me.frmPermessi.AllowDrop = True
        Me.frmPermessi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frmPermessi.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.frmPermessi.Appearance.Options.UseBackColor = True
        Me.frmPermessi.Controls.Add(Me.cbSpt_canilike)
        Me.frmPermessi.Controls.Add(Me.lbSondaggio)
        Me.frmPermessi.Controls.Add(Me.cbSpt_canmodi)
        Me.frmPermessi.Controls.Add(Me.lbFile)
        Me.frmPermessi.Controls.Add(Me.cbSpt_cancomm)
        Me.frmPermessi.Controls.Add(Me.lbCommenta)
        Me.frmPermessi.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmPermessi.Location = New System.Drawing.Point(5, 5)
        Me.frmPermessi.Name = "frmPermessi"
        Me.frmPermessi.Size = New System.Drawing.Size(282, 98)
        Me.frmPermessi.TabIndex = 10
        Me.frmPermessi.Text = "Quando crei un nuovo post consenti di:"
        '
        'cbSpt_canilike
        '
        Me.cbSpt_canilike.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_canilike.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_canilike.DataSource = Nothing
        Me.cbSpt_canilike.DisplayMember = ""
        Me.cbSpt_canilike.Location = New System.Drawing.Point(166, 47)
        Me.cbSpt_canilike.Name = "cbSpt_canilike"
        Me.cbSpt_canilike.NTSDbField = ""
        Me.cbSpt_canilike.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_canilike.Properties.DropDownRows = 30
        Me.cbSpt_canilike.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_canilike.SelectedValue = ""
        Me.cbSpt_canilike.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_canilike.TabIndex = 4
        Me.cbSpt_canilike.ValueMember = ""
        '
        'lbSondaggio
        '
        Me.lbSondaggio.AutoSize = True
        Me.lbSondaggio.BackColor = System.Drawing.Color.Transparent
        Me.lbSondaggio.Location = New System.Drawing.Point(3, 50)
        Me.lbSondaggio.Name = "lbSondaggio"
        Me.lbSondaggio.NTSDbField = ""
        Me.lbSondaggio.Size = New System.Drawing.Size(128, 13)
        Me.lbSondaggio.TabIndex = 3
        Me.lbSondaggio.Text = "Rispondere ""Si\No\Forse"""
        Me.lbSondaggio.Tooltip = ""
        Me.lbSondaggio.UseMnemonic = False
        '
        'cbSpt_canmodi
        '
        Me.cbSpt_canmodi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_canmodi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_canmodi.DataSource = Nothing
        Me.cbSpt_canmodi.DisplayMember = ""
        Me.cbSpt_canmodi.Location = New System.Drawing.Point(166, 71)
        Me.cbSpt_canmodi.Name = "cbSpt_canmodi"
        Me.cbSpt_canmodi.NTSDbField = ""
        Me.cbSpt_canmodi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_canmodi.Properties.DropDownRows = 30
        Me.cbSpt_canmodi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_canmodi.SelectedValue = ""
        Me.cbSpt_canmodi.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_canmodi.TabIndex = 5
        Me.cbSpt_canmodi.ValueMember = ""
        '
        'lbFile
        '
        Me.lbFile.AutoSize = True
        Me.lbFile.BackColor = System.Drawing.Color.Transparent
        Me.lbFile.Location = New System.Drawing.Point(3, 74)
        Me.lbFile.Name = "lbFile"
        Me.lbFile.NTSDbField = ""
        Me.lbFile.Size = New System.Drawing.Size(115, 13)
        Me.lbFile.TabIndex = 3
        Me.lbFile.Text = "Modificare i file allegati"
        Me.lbFile.Tooltip = ""
        Me.lbFile.UseMnemonic = False
        '
        'cbSpt_cancomm
        '
        Me.cbSpt_cancomm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSpt_cancomm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSpt_cancomm.DataSource = Nothing
        Me.cbSpt_cancomm.DisplayMember = ""
        Me.cbSpt_cancomm.Location = New System.Drawing.Point(166, 23)
        Me.cbSpt_cancomm.Name = "cbSpt_cancomm"
        Me.cbSpt_cancomm.NTSDbField = ""
        Me.cbSpt_cancomm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSpt_cancomm.Properties.DropDownRows = 30
        Me.cbSpt_cancomm.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSpt_cancomm.SelectedValue = ""
        Me.cbSpt_cancomm.Size = New System.Drawing.Size(109, 20)
        Me.cbSpt_cancomm.TabIndex = 1
        Me.cbSpt_cancomm.ValueMember = ""
        '
        'lbCommenta
        '
        Me.lbCommenta.AutoSize = True
        Me.lbCommenta.BackColor = System.Drawing.Color.Transparent
        Me.lbCommenta.Location = New System.Drawing.Point(3, 26)
        Me.lbCommenta.Name = "lbCommenta"
        Me.lbCommenta.NTSDbField = ""
        Me.lbCommenta.Size = New System.Drawing.Size(139, 13)
        Me.lbCommenta.TabIndex = 0
        Me.lbCommenta.Text = "Aggiungere nuovi commenti"
        Me.lbCommenta.Tooltip = ""
        Me.lbCommenta.UseMnemonic = False
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(5, 253)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 26)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(212, 253)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(75, 26)
        Me.cmdConferma.TabIndex = 5
        Me.cmdConferma.Text = "Conferma"
        '
        'FRMXXPERM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(292, 283)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FRMXXPERM"
        Me.Text = "PERMESSI"
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.frmNotifiche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNotifiche.ResumeLayout(False)
        Me.frmNotifiche.PerformLayout()
        CType(Me.cbSpt_notifyfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_notifymsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_notifycomm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_notifylike.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_notifypost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frmPermessi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmPermessi.ResumeLayout(False)
        Me.frmPermessi.PerformLayout()
        CType(Me.cbSpt_canilike.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_canmodi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSpt_cancomm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents cbSpt_canmodi As SytaVan.NTSComboBox
    Public WithEvents lbFile As SytaVan.NTSLabel
    Public WithEvents cbSpt_canilike As SytaVan.NTSComboBox
    Public WithEvents lbSondaggio As SytaVan.NTSLabel
    Public WithEvents cbSpt_cancomm As SytaVan.NTSComboBox
    Public WithEvents lbCommenta As SytaVan.NTSLabel
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents frmNotifiche As SytaVan.NTSGroupBox
    Public WithEvents cbSpt_notifyfile As SytaVan.NTSComboBox
    Public WithEvents lbModFile As SytaVan.NTSLabel
    Public WithEvents cbSpt_notifymsg As SytaVan.NTSComboBox
    Public WithEvents lbNuovoMessaggio As SytaVan.NTSLabel
    Public WithEvents cbSpt_notifycomm As SytaVan.NTSComboBox
    Public WithEvents lbCommentiPost As SytaVan.NTSLabel
    Public WithEvents cbSpt_notifylike As SytaVan.NTSComboBox
    Public WithEvents lbPiace As SytaVan.NTSLabel
    Public WithEvents cbSpt_notifypost As SytaVan.NTSComboBox
    Public WithEvents lbCreaPost As SytaVan.NTSLabel
    Public WithEvents frmPermessi As SytaVan.NTSGroupBox
End Class
