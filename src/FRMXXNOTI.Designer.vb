Partial Class FRMXXNOTI

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents frmNotifiche As SytaVan.NTSGroupBox
    Public WithEvents cbSur_notifyfile As SytaVan.NTSComboBox
    Public WithEvents lbModFile As SytaVan.NTSLabel
    Public WithEvents cbSur_notifymsg As SytaVan.NTSComboBox
    Public WithEvents lbNuovoMessaggio As SytaVan.NTSLabel
    Public WithEvents cbSur_notifycomm As SytaVan.NTSComboBox
    Public WithEvents lbCommentiPost As SytaVan.NTSLabel
    Public WithEvents cbSur_notifylike As SytaVan.NTSComboBox
    Public WithEvents lbPiace As SytaVan.NTSLabel
    Public WithEvents cbSur_notifypost As SytaVan.NTSComboBox
    Public WithEvents lbCreaPost As SytaVan.NTSLabel

    Private Sub InitializeComponent()
        Me.pnAll = New SytaVan.NTSPanel
        Me.frmNotifiche = New SytaVan.NTSGroupBox
        Me.cbSur_notifyfile = New SytaVan.NTSComboBox
        Me.lbModFile = New SytaVan.NTSLabel
        Me.cbSur_notifymsg = New SytaVan.NTSComboBox
        Me.lbNuovoMessaggio = New SytaVan.NTSLabel
        Me.cbSur_notifycomm = New SytaVan.NTSComboBox
        Me.lbCommentiPost = New SytaVan.NTSLabel
        Me.cbSur_notifylike = New SytaVan.NTSComboBox
        Me.lbPiace = New SytaVan.NTSLabel
        Me.cbSur_notifypost = New SytaVan.NTSComboBox
        Me.lbCreaPost = New SytaVan.NTSLabel
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.frmNotifiche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNotifiche.SuspendLayout()
        CType(Me.cbSur_notifyfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSur_notifymsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSur_notifycomm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSur_notifylike.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSur_notifypost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnAll.Controls.Add(Me.frmNotifiche)
        Me.pnAll.Controls.Add(Me.cmdAnnulla)
        Me.pnAll.Controls.Add(Me.cmdConferma)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(292, 183)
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
        Me.frmNotifiche.Controls.Add(Me.cbSur_notifyfile)
        Me.frmNotifiche.Controls.Add(Me.lbModFile)
        Me.frmNotifiche.Controls.Add(Me.cbSur_notifymsg)
        Me.frmNotifiche.Controls.Add(Me.lbNuovoMessaggio)
        Me.frmNotifiche.Controls.Add(Me.cbSur_notifycomm)
        Me.frmNotifiche.Controls.Add(Me.lbCommentiPost)
        Me.frmNotifiche.Controls.Add(Me.cbSur_notifylike)
        Me.frmNotifiche.Controls.Add(Me.lbPiace)
        Me.frmNotifiche.Controls.Add(Me.cbSur_notifypost)
        Me.frmNotifiche.Controls.Add(Me.lbCreaPost)
        Me.frmNotifiche.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmNotifiche.Location = New System.Drawing.Point(5, 5)
        Me.frmNotifiche.Name = "frmNotifiche"
        Me.frmNotifiche.Size = New System.Drawing.Size(282, 145)
        Me.frmNotifiche.TabIndex = 12
        Me.frmNotifiche.Text = "Invio e-mail di notifica quando:"
        '
        'cbSur_notifyfile
        '
        Me.cbSur_notifyfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSur_notifyfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSur_notifyfile.DataSource = Nothing
        Me.cbSur_notifyfile.DisplayMember = ""
        Me.cbSur_notifyfile.Location = New System.Drawing.Point(166, 95)
        Me.cbSur_notifyfile.Name = "cbSur_notifyfile"
        Me.cbSur_notifyfile.NTSDbField = ""
        Me.cbSur_notifyfile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSur_notifyfile.Properties.DropDownRows = 30
        Me.cbSur_notifyfile.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSur_notifyfile.SelectedValue = ""
        Me.cbSur_notifyfile.Size = New System.Drawing.Size(109, 20)
        Me.cbSur_notifyfile.TabIndex = 8
        Me.cbSur_notifyfile.ValueMember = ""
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
        'cbSur_notifymsg
        '
        Me.cbSur_notifymsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSur_notifymsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSur_notifymsg.DataSource = Nothing
        Me.cbSur_notifymsg.DisplayMember = ""
        Me.cbSur_notifymsg.Location = New System.Drawing.Point(166, 119)
        Me.cbSur_notifymsg.Name = "cbSur_notifymsg"
        Me.cbSur_notifymsg.NTSDbField = ""
        Me.cbSur_notifymsg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSur_notifymsg.Properties.DropDownRows = 30
        Me.cbSur_notifymsg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSur_notifymsg.SelectedValue = ""
        Me.cbSur_notifymsg.Size = New System.Drawing.Size(109, 20)
        Me.cbSur_notifymsg.TabIndex = 9
        Me.cbSur_notifymsg.ValueMember = ""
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
        'cbSur_notifycomm
        '
        Me.cbSur_notifycomm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSur_notifycomm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSur_notifycomm.DataSource = Nothing
        Me.cbSur_notifycomm.DisplayMember = ""
        Me.cbSur_notifycomm.Location = New System.Drawing.Point(166, 47)
        Me.cbSur_notifycomm.Name = "cbSur_notifycomm"
        Me.cbSur_notifycomm.NTSDbField = ""
        Me.cbSur_notifycomm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSur_notifycomm.Properties.DropDownRows = 30
        Me.cbSur_notifycomm.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSur_notifycomm.SelectedValue = ""
        Me.cbSur_notifycomm.Size = New System.Drawing.Size(109, 20)
        Me.cbSur_notifycomm.TabIndex = 4
        Me.cbSur_notifycomm.ValueMember = ""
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
        'cbSur_notifylike
        '
        Me.cbSur_notifylike.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSur_notifylike.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSur_notifylike.DataSource = Nothing
        Me.cbSur_notifylike.DisplayMember = ""
        Me.cbSur_notifylike.Location = New System.Drawing.Point(166, 71)
        Me.cbSur_notifylike.Name = "cbSur_notifylike"
        Me.cbSur_notifylike.NTSDbField = ""
        Me.cbSur_notifylike.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSur_notifylike.Properties.DropDownRows = 30
        Me.cbSur_notifylike.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSur_notifylike.SelectedValue = ""
        Me.cbSur_notifylike.Size = New System.Drawing.Size(109, 20)
        Me.cbSur_notifylike.TabIndex = 5
        Me.cbSur_notifylike.ValueMember = ""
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
        'cbSur_notifypost
        '
        Me.cbSur_notifypost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSur_notifypost.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbSur_notifypost.DataSource = Nothing
        Me.cbSur_notifypost.DisplayMember = ""
        Me.cbSur_notifypost.Location = New System.Drawing.Point(166, 23)
        Me.cbSur_notifypost.Name = "cbSur_notifypost"
        Me.cbSur_notifypost.NTSDbField = ""
        Me.cbSur_notifypost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbSur_notifypost.Properties.DropDownRows = 30
        Me.cbSur_notifypost.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbSur_notifypost.SelectedValue = ""
        Me.cbSur_notifypost.Size = New System.Drawing.Size(109, 20)
        Me.cbSur_notifypost.TabIndex = 1
        Me.cbSur_notifypost.ValueMember = ""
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
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(5, 153)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 26)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(212, 153)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(75, 26)
        Me.cmdConferma.TabIndex = 5
        Me.cmdConferma.Text = "Conferma"
        '
        'FRMXXNOTI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(292, 183)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FRMXXNOTI"
        Me.Text = "PERMESSI"
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.frmNotifiche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNotifiche.ResumeLayout(False)
        Me.frmNotifiche.PerformLayout()
        CType(Me.cbSur_notifyfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSur_notifymsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSur_notifycomm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSur_notifylike.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSur_notifypost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
