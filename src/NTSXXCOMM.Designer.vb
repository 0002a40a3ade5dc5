Partial Public Class NTSXXCOMM

#Region " Codice generato da Progettazione Windows Form "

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

    'NB: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnFill As SytaVan.NTSPanel
    Public WithEvents pnLeft As SytaVan.NTSPanel
    Public WithEvents ceUser As SytaVan.NTSXXMIUS
    Public WithEvents edCommento As SytaVan.NTSRichTextBox
    Public WithEvents lbBackLeft As SytaVan.NTSLabel
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbInfo As SytaVan.NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents cmdDelete As SytaVan.NTSButton
    Public WithEvents lbOraCreazione As SytaVan.NTSLabel
    Public WithEvents lbDataCreazione As SytaVan.NTSLabel
    Public WithEvents cmdSiPiace As SytaVan.NTSButton
    Public WithEvents cmdNoPiace As SytaVan.NTSButton
    Public WithEvents cmdForsePiace As SytaVan.NTSButton
    Public WithEvents lbInterno As SytaVan.NTSLabel 'Questo è Riservato solo per uso interno

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXCOMM))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.edCommento = New SytaVan.NTSRichTextBox
        Me.pnLeft = New SytaVan.NTSPanel
        Me.ceUser = New SytaVan.NTSXXMIUS
        Me.cmdDelete = New SytaVan.NTSButton
        Me.cmdSiPiace = New SytaVan.NTSButton
        Me.cmdNoPiace = New SytaVan.NTSButton
        Me.cmdForsePiace = New SytaVan.NTSButton
        Me.lbOraCreazione = New SytaVan.NTSLabel
        Me.lbInterno = New SytaVan.NTSLabel
        Me.lbDataCreazione = New SytaVan.NTSLabel
        Me.lbBackLeft = New SytaVan.NTSLabel
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.tlbInfo = New SytaVan.NTSBarButtonItem
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnLeft.SuspendLayout()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnFill)
        Me.pnAll.Controls.Add(Me.pnLeft)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(300, 73)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFill.Controls.Add(Me.edCommento)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFill.Location = New System.Drawing.Point(167, 0)
        Me.pnFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFill.Name = "pnFill"
        Me.pnFill.NTSActiveTrasparency = True
        Me.pnFill.Size = New System.Drawing.Size(133, 73)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "NtsPanel3"
        '
        'edCommento
        '
        Me.edCommento.AcceptsTab = True
        Me.edCommento.BackColor = System.Drawing.Color.GhostWhite
        Me.edCommento.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edCommento.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCommento.Dock = System.Windows.Forms.DockStyle.Top
        Me.edCommento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edCommento.HideSelection = False
        Me.edCommento.Location = New System.Drawing.Point(0, 0)
        Me.edCommento.Name = "edCommento"
        Me.edCommento.ReadOnly = True
        Me.edCommento.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.edCommento.Size = New System.Drawing.Size(133, 73)
        Me.edCommento.TabIndex = 1
        Me.edCommento.Text = ""
        '
        'pnLeft
        '
        Me.pnLeft.AllowDrop = True
        Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Appearance.Options.UseBackColor = True
        Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeft.Controls.Add(Me.ceUser)
        Me.pnLeft.Controls.Add(Me.cmdDelete)
        Me.pnLeft.Controls.Add(Me.cmdSiPiace)
        Me.pnLeft.Controls.Add(Me.cmdNoPiace)
        Me.pnLeft.Controls.Add(Me.cmdForsePiace)
        Me.pnLeft.Controls.Add(Me.lbOraCreazione)
        Me.pnLeft.Controls.Add(Me.lbInterno)
        Me.pnLeft.Controls.Add(Me.lbDataCreazione)
        Me.pnLeft.Controls.Add(Me.lbBackLeft)
        Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.NTSActiveTrasparency = True
        Me.pnLeft.Size = New System.Drawing.Size(167, 73)
        Me.pnLeft.TabIndex = 0
        Me.pnLeft.Text = "NtsPanel1"
        '
        'ceUser
        '
        Me.ceUser.AllowDrop = True
        Me.ceUser.Location = New System.Drawing.Point(15, 2)
        Me.ceUser.Name = "ceUser"
        Me.ceUser.NtsBar1 = Nothing
        Me.ceUser.NtsBarManager1 = Nothing
        Me.ceUser.NTSMenu = Nothing
        Me.ceUser.Size = New System.Drawing.Size(151, 32)
        Me.ceUser.strNomeCampo = ""
        Me.ceUser.TabIndex = 4
        Me.ceUser.tlbAggiungiALista = Nothing
        Me.ceUser.tlbApriScheda = Nothing
        Me.ceUser.tlbCancella = Nothing
        Me.ceUser.tlbCercaPost = Nothing
        Me.ceUser.tlbCreaRelazione = Nothing
        Me.ceUser.tlbDitta1 = Nothing
        Me.ceUser.tlbDitta10 = Nothing
        Me.ceUser.tlbDitta2 = Nothing
        Me.ceUser.tlbDitta3 = Nothing
        Me.ceUser.tlbDitta4 = Nothing
        Me.ceUser.tlbDitta5 = Nothing
        Me.ceUser.tlbDitta6 = Nothing
        Me.ceUser.tlbDitta7 = Nothing
        Me.ceUser.tlbDitta8 = Nothing
        Me.ceUser.tlbDitta9 = Nothing
        Me.ceUser.tlbEscludiDitta = Nothing
        Me.ceUser.tlbLista1 = Nothing
        Me.ceUser.tlbLista10 = Nothing
        Me.ceUser.tlbLista11 = Nothing
        Me.ceUser.tlbLista12 = Nothing
        Me.ceUser.tlbLista13 = Nothing
        Me.ceUser.tlbLista14 = Nothing
        Me.ceUser.tlbLista15 = Nothing
        Me.ceUser.tlbLista16 = Nothing
        Me.ceUser.tlbLista17 = Nothing
        Me.ceUser.tlbLista18 = Nothing
        Me.ceUser.tlbLista19 = Nothing
        Me.ceUser.tlbLista2 = Nothing
        Me.ceUser.tlbLista20 = Nothing
        Me.ceUser.tlbLista3 = Nothing
        Me.ceUser.tlbLista4 = Nothing
        Me.ceUser.tlbLista5 = Nothing
        Me.ceUser.tlbLista6 = Nothing
        Me.ceUser.tlbLista7 = Nothing
        Me.ceUser.tlbLista8 = Nothing
        Me.ceUser.tlbLista9 = Nothing
        Me.ceUser.tlbNotifiche = Nothing
        Me.ceUser.tlbNuovaOff = Nothing
        Me.ceUser.tlbNuovo = Nothing
        Me.ceUser.tlbNuovoAppunt = Nothing
        Me.ceUser.tlbNuovoDoc = Nothing
        Me.ceUser.tlbNuovoOrdine = Nothing
        Me.ceUser.tlbNuovoPost = Nothing
        Me.ceUser.tlbRelaz = Nothing
        Me.ceUser.tlbRimuovi = Nothing
        Me.ceUser.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.cmdDelete.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Appearance.Options.UseBackColor = True
        Me.cmdDelete.Appearance.Options.UseFont = True
        Me.cmdDelete.Appearance.Options.UseForeColor = True
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageText = ""
        Me.cmdDelete.Location = New System.Drawing.Point(-1, 1)
        Me.cmdDelete.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdDelete.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(18, 18)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.TabStop = False
        '
        'cmdSiPiace
        '
        Me.cmdSiPiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdSiPiace.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdSiPiace.Appearance.Options.UseBackColor = True
        Me.cmdSiPiace.Appearance.Options.UseForeColor = True
        Me.cmdSiPiace.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.cmdSiPiace.Image = CType(resources.GetObject("cmdSiPiace.Image"), System.Drawing.Image)
        Me.cmdSiPiace.ImageText = ""
        Me.cmdSiPiace.Location = New System.Drawing.Point(16, 35)
        Me.cmdSiPiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSiPiace.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSiPiace.Name = "cmdSiPiace"
        Me.cmdSiPiace.Size = New System.Drawing.Size(45, 18)
        Me.cmdSiPiace.TabIndex = 25
        Me.cmdSiPiace.Text = "0"
        Me.cmdSiPiace.ToolTip = "Sono favorevole"
        '
        'cmdNoPiace
        '
        Me.cmdNoPiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdNoPiace.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdNoPiace.Appearance.Options.UseBackColor = True
        Me.cmdNoPiace.Appearance.Options.UseForeColor = True
        Me.cmdNoPiace.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.cmdNoPiace.Image = CType(resources.GetObject("cmdNoPiace.Image"), System.Drawing.Image)
        Me.cmdNoPiace.ImageText = ""
        Me.cmdNoPiace.Location = New System.Drawing.Point(67, 35)
        Me.cmdNoPiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNoPiace.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNoPiace.Name = "cmdNoPiace"
        Me.cmdNoPiace.Size = New System.Drawing.Size(45, 18)
        Me.cmdNoPiace.TabIndex = 24
        Me.cmdNoPiace.Text = "0"
        Me.cmdNoPiace.ToolTip = "Sono contrario"
        '
        'cmdForsePiace
        '
        Me.cmdForsePiace.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdForsePiace.Appearance.ForeColor = System.Drawing.Color.White
        Me.cmdForsePiace.Appearance.Options.UseBackColor = True
        Me.cmdForsePiace.Appearance.Options.UseForeColor = True
        Me.cmdForsePiace.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.cmdForsePiace.Image = CType(resources.GetObject("cmdForsePiace.Image"), System.Drawing.Image)
        Me.cmdForsePiace.ImageText = ""
        Me.cmdForsePiace.Location = New System.Drawing.Point(118, 35)
        Me.cmdForsePiace.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.cmdForsePiace.Name = "cmdForsePiace"
        Me.cmdForsePiace.Size = New System.Drawing.Size(45, 18)
        Me.cmdForsePiace.TabIndex = 23
        Me.cmdForsePiace.Text = "0"
        Me.cmdForsePiace.ToolTip = "Sono indeciso"
        '
        'lbOraCreazione
        '
        Me.lbOraCreazione.BackColor = System.Drawing.Color.DarkBlue
        Me.lbOraCreazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOraCreazione.ForeColor = System.Drawing.Color.White
        Me.lbOraCreazione.Location = New System.Drawing.Point(95, 56)
        Me.lbOraCreazione.Name = "lbOraCreazione"
        Me.lbOraCreazione.NTSDbField = ""
        Me.lbOraCreazione.Size = New System.Drawing.Size(71, 16)
        Me.lbOraCreazione.TabIndex = 22
        Me.lbOraCreazione.Text = "h11.57"
        Me.lbOraCreazione.Tooltip = ""
        Me.lbOraCreazione.UseMnemonic = False
        '
        'lbInterno
        '
        Me.lbInterno.BackColor = System.Drawing.Color.Crimson
        Me.lbInterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInterno.ForeColor = System.Drawing.Color.White
        Me.lbInterno.Location = New System.Drawing.Point(-1, 1)
        Me.lbInterno.Name = "lbInterno"
        Me.lbInterno.NTSDbField = ""
        Me.lbInterno.Size = New System.Drawing.Size(16, 73)
        Me.lbInterno.TabIndex = 21
        Me.lbInterno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbInterno.Tooltip = "Commento visibile solo agli operatori interni"
        Me.lbInterno.UseMnemonic = False
        '
        'lbDataCreazione
        '
        Me.lbDataCreazione.BackColor = System.Drawing.Color.DarkBlue
        Me.lbDataCreazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDataCreazione.ForeColor = System.Drawing.Color.White
        Me.lbDataCreazione.Location = New System.Drawing.Point(15, 56)
        Me.lbDataCreazione.Name = "lbDataCreazione"
        Me.lbDataCreazione.NTSDbField = ""
        Me.lbDataCreazione.Size = New System.Drawing.Size(77, 16)
        Me.lbDataCreazione.TabIndex = 21
        Me.lbDataCreazione.Text = "07/09/12"
        Me.lbDataCreazione.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbDataCreazione.Tooltip = ""
        Me.lbDataCreazione.UseMnemonic = False
        '
        'lbBackLeft
        '
        Me.lbBackLeft.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackLeft.Location = New System.Drawing.Point(0, 0)
        Me.lbBackLeft.Name = "lbBackLeft"
        Me.lbBackLeft.NTSDbField = ""
        Me.lbBackLeft.Size = New System.Drawing.Size(167, 73)
        Me.lbBackLeft.TabIndex = 5
        Me.lbBackLeft.Tooltip = ""
        Me.lbBackLeft.UseMnemonic = False
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbInfo})
        Me.NtsBarManager1.MaxItemId = 1
        '
        'tlbInfo
        '
        Me.tlbInfo.Caption = "NON CANCELLARE. Problemi click destro e BNXXMIUS"
        Me.tlbInfo.Id = 0
        Me.tlbInfo.Name = "tlbInfo"
        Me.tlbInfo.Visible = True
        '
        'NTSXXCOMM
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXCOMM"
        Me.Size = New System.Drawing.Size(300, 73)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeft.ResumeLayout(False)
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
