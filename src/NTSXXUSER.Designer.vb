Partial Class NTSXXUSER
    Inherits SytaVan.NTSUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXUSER))
        Me.pnAll = New SytaVan.NTSPanel
        Me.lbAzienda = New SytaVan.NTSLabel
        Me.lbNome = New SytaVan.NTSLabel
        Me.imgUser = New SytaVan.NTSPictureBox
        Me.lbBack = New SytaVan.NTSLabel
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.lbAzienda)
        Me.pnAll.Controls.Add(Me.lbNome)
        Me.pnAll.Controls.Add(Me.imgUser)
        Me.pnAll.Controls.Add(Me.lbBack)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(180, 50)
        Me.pnAll.TabIndex = 1
        Me.pnAll.Text = "NtsPanel1"
        '
        'lbAzienda
        '
        Me.lbAzienda.AllowDrop = True
        Me.lbAzienda.AutoSize = True
        Me.lbAzienda.BackColor = System.Drawing.Color.Transparent
        Me.lbAzienda.ForeColor = System.Drawing.Color.White
        Me.lbAzienda.Location = New System.Drawing.Point(54, 29)
        Me.lbAzienda.Name = "lbAzienda"
        Me.lbAzienda.NTSDbField = ""
        Me.lbAzienda.Size = New System.Drawing.Size(45, 13)
        Me.lbAzienda.TabIndex = 4
        Me.lbAzienda.Text = "Azienda"
        Me.lbAzienda.Tooltip = ""
        Me.lbAzienda.UseMnemonic = False
        '
        'lbNome
        '
        Me.lbNome.AllowDrop = True
        Me.lbNome.AutoSize = True
        Me.lbNome.BackColor = System.Drawing.Color.Transparent
        Me.lbNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNome.ForeColor = System.Drawing.Color.White
        Me.lbNome.Location = New System.Drawing.Point(54, 8)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.NTSDbField = ""
        Me.lbNome.Size = New System.Drawing.Size(95, 13)
        Me.lbNome.TabIndex = 3
        Me.lbNome.Text = "Nome Cognome"
        Me.lbNome.Tooltip = ""
        Me.lbNome.UseMnemonic = False
        '
        'imgUser
        '
        Me.imgUser.AllowDrop = True
        Me.imgUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUser.EditValue = resources.GetObject("imgUser.EditValue")
        Me.imgUser.Location = New System.Drawing.Point(1, 1)
        Me.imgUser.Name = "imgUser"
        Me.imgUser.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgUser.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.imgUser.Properties.Appearance.Options.UseBackColor = True
        Me.imgUser.Properties.Appearance.Options.UseForeColor = True
        Me.imgUser.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgUser.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.imgUser.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgUser.Properties.ShowMenu = False
        Me.imgUser.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgUser.Size = New System.Drawing.Size(51, 48)
        Me.imgUser.TabIndex = 2
        '
        'lbBack
        '
        Me.lbBack.BackColor = System.Drawing.Color.Black
        Me.lbBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBack.Location = New System.Drawing.Point(0, 0)
        Me.lbBack.Name = "lbBack"
        Me.lbBack.NTSDbField = ""
        Me.lbBack.Size = New System.Drawing.Size(180, 50)
        Me.lbBack.TabIndex = 0
        Me.lbBack.Text = "NtsLabel1"
        Me.lbBack.Tooltip = ""
        Me.lbBack.UseMnemonic = False
        '
        'NTSXXUSER
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXUSER"
        Me.Size = New System.Drawing.Size(180, 50)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents lbBack As SytaVan.NTSLabel
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbRelaz As SytaVan.NTSBarSubItem
    Public WithEvents tlbCancella As SytaVan.NTSBarButtonItem
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbAggiungiALista As SytaVan.NTSBarSubItem
    Public WithEvents tlbEscludiDitta As SytaVan.NTSBarSubItem
    Public WithEvents tlbDitta1 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta2 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta3 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta4 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta5 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta6 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta7 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta8 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta9 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta10 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista1 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista2 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista3 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista4 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista5 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista6 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista7 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista8 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista9 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista10 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista11 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista12 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista13 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista14 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista15 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista16 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista17 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista18 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista19 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbLista20 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbCreaRelazione As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRimuovi As SytaVan.NTSBarButtonItem
    Public WithEvents tlbApriScheda As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovoPost As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovoAppunt As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovoOrdine As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovoDoc As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovaOff As SytaVan.NTSBarButtonItem
    Public WithEvents tlbNuovo As SytaVan.NTSBarSubItem
    Public WithEvents lbAzienda As SytaVan.NTSLabel
    Public WithEvents lbNome As SytaVan.NTSLabel
    Public WithEvents imgUser As SytaVan.NTSPictureBox
    Public WithEvents tlbNotifiche As SytaVan.NTSBarButtonItem
    Public WithEvents tlbCercaPost As SytaVan.NTSBarButtonItem

End Class
