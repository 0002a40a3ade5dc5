<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NTSXXMSGI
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

    Public WithEvents pnAll As NTSPanel
    Public WithEvents pnFill As NTSPanel
    Public WithEvents pnLeft As NTSPanel
    Public WithEvents ceUser As NTSXXMIUS
    Public WithEvents lbDataCreazione As NTSLabel
    Public WithEvents pnLeftBorder As NTSPanel
    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents tlbInfo As NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents ceUser2 As NTSXXMIUS
    Public WithEvents lbMsg As NTSLabel
    Public WithEvents lbAltri As NTSLabel
    Public WithEvents lbBarraSotto As NTSLabel
    Public WithEvents cmdApri As NTSButton
    Public WithEvents lbBackTop As NTSLabel
    Public WithEvents cmdCancella As NTSButton

    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXMSGI))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.lbMsg = New SytaVan.NTSLabel
        Me.cmdApri = New SytaVan.NTSButton
        Me.lbDataCreazione = New SytaVan.NTSLabel
        Me.lbBarraSotto = New SytaVan.NTSLabel
        Me.pnLeftBorder = New SytaVan.NTSPanel
        Me.pnLeft = New SytaVan.NTSPanel
        Me.lbAltri = New SytaVan.NTSLabel
        Me.ceUser2 = New SytaVan.NTSXXMIUS
        Me.ceUser = New SytaVan.NTSXXMIUS
        Me.lbBackTop = New SytaVan.NTSLabel
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.tlbInfo = New SytaVan.NTSBarButtonItem
        Me.cmdCancella = New SytaVan.NTSButton
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnLeftBorder, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnAll.Controls.Add(Me.pnLeftBorder)
        Me.pnAll.Controls.Add(Me.pnLeft)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(400, 73)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFill.Controls.Add(Me.lbMsg)
        Me.pnFill.Controls.Add(Me.cmdApri)
        Me.pnFill.Controls.Add(Me.lbDataCreazione)
        Me.pnFill.Controls.Add(Me.lbBarraSotto)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnFill.Location = New System.Drawing.Point(2, 38)
        Me.pnFill.Name = "pnFill"
        Me.pnFill.NTSActiveTrasparency = True
        Me.pnFill.Size = New System.Drawing.Size(398, 35)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "NtsPanel3"
        '
        'lbMsg
        '
        Me.lbMsg.BackColor = System.Drawing.Color.DarkBlue
        Me.lbMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMsg.ForeColor = System.Drawing.Color.White
        Me.lbMsg.Location = New System.Drawing.Point(79, 0)
        Me.lbMsg.Name = "lbMsg"
        Me.lbMsg.NTSDbField = ""
        Me.lbMsg.Size = New System.Drawing.Size(245, 34)
        Me.lbMsg.TabIndex = 0
        Me.lbMsg.Text = "Messaggio"
        Me.lbMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbMsg.Tooltip = ""
        Me.lbMsg.UseMnemonic = False
        '
        'cmdApri
        '
        Me.cmdApri.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdApri.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApri.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.cmdApri.Appearance.Options.UseBackColor = True
        Me.cmdApri.Appearance.Options.UseFont = True
        Me.cmdApri.Appearance.Options.UseForeColor = True
        Me.cmdApri.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdApri.Image = CType(resources.GetObject("cmdApri.Image"), System.Drawing.Image)
        Me.cmdApri.ImageText = ""
        Me.cmdApri.Location = New System.Drawing.Point(324, 0)
        Me.cmdApri.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApri.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.NTSContextMenu = Nothing
        Me.cmdApri.Size = New System.Drawing.Size(74, 34)
        Me.cmdApri.TabIndex = 7
        Me.cmdApri.Text = "Rispondi"
        '
        'lbDataCreazione
        '
        Me.lbDataCreazione.BackColor = System.Drawing.Color.DarkBlue
        Me.lbDataCreazione.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbDataCreazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDataCreazione.ForeColor = System.Drawing.Color.White
        Me.lbDataCreazione.Location = New System.Drawing.Point(0, 0)
        Me.lbDataCreazione.Name = "lbDataCreazione"
        Me.lbDataCreazione.NTSDbField = ""
        Me.lbDataCreazione.Size = New System.Drawing.Size(79, 34)
        Me.lbDataCreazione.TabIndex = 2
        Me.lbDataCreazione.Text = "31/05/2012 12:34"
        Me.lbDataCreazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbDataCreazione.Tooltip = ""
        Me.lbDataCreazione.UseMnemonic = False
        '
        'lbBarraSotto
        '
        Me.lbBarraSotto.BackColor = System.Drawing.Color.White
        Me.lbBarraSotto.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbBarraSotto.Location = New System.Drawing.Point(0, 34)
        Me.lbBarraSotto.Name = "lbBarraSotto"
        Me.lbBarraSotto.NTSDbField = ""
        Me.lbBarraSotto.Size = New System.Drawing.Size(398, 1)
        Me.lbBarraSotto.TabIndex = 3
        Me.lbBarraSotto.Tooltip = ""
        Me.lbBarraSotto.UseMnemonic = False
        '
        'pnLeftBorder
        '
        Me.pnLeftBorder.AllowDrop = True
        Me.pnLeftBorder.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeftBorder.Appearance.Options.UseBackColor = True
        Me.pnLeftBorder.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeftBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeftBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnLeftBorder.Location = New System.Drawing.Point(0, 71)
        Me.pnLeftBorder.Name = "pnLeftBorder"
        Me.pnLeftBorder.NTSActiveTrasparency = True
        Me.pnLeftBorder.Size = New System.Drawing.Size(2, 2)
        Me.pnLeftBorder.TabIndex = 4
        Me.pnLeftBorder.Text = "NtsPanel1"
        '
        'pnLeft
        '
        Me.pnLeft.AllowDrop = True
        Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Appearance.Options.UseBackColor = True
        Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeft.Controls.Add(Me.cmdCancella)
        Me.pnLeft.Controls.Add(Me.lbAltri)
        Me.pnLeft.Controls.Add(Me.ceUser2)
        Me.pnLeft.Controls.Add(Me.ceUser)
        Me.pnLeft.Controls.Add(Me.lbBackTop)
        Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.NTSActiveTrasparency = True
        Me.pnLeft.Size = New System.Drawing.Size(400, 71)
        Me.pnLeft.TabIndex = 0
        Me.pnLeft.Text = "NtsPanel1"
        '
        'lbAltri
        '
        Me.lbAltri.AutoSize = True
        Me.lbAltri.BackColor = System.Drawing.Color.DarkBlue
        Me.lbAltri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAltri.ForeColor = System.Drawing.Color.White
        Me.lbAltri.Location = New System.Drawing.Point(309, 12)
        Me.lbAltri.Name = "lbAltri"
        Me.lbAltri.NTSDbField = ""
        Me.lbAltri.Size = New System.Drawing.Size(57, 13)
        Me.lbAltri.TabIndex = 6
        Me.lbAltri.Text = "e altri 99"
        Me.lbAltri.Tooltip = ""
        Me.lbAltri.UseMnemonic = False
        '
        'ceUser2
        '
        Me.ceUser2.AllowDrop = True
        Me.ceUser2.Location = New System.Drawing.Point(156, 2)
        Me.ceUser2.Name = "ceUser2"
        Me.ceUser2.NtsBar1 = Nothing
        Me.ceUser2.NtsBarManager1 = Nothing
        Me.ceUser2.NTSMenu = Nothing
        Me.ceUser2.Size = New System.Drawing.Size(151, 32)
        Me.ceUser2.strNomeCampo = ""
        Me.ceUser2.TabIndex = 5
        Me.ceUser2.tlbAggiungiALista = Nothing
        Me.ceUser2.tlbApriScheda = Nothing
        Me.ceUser2.tlbCancella = Nothing
        Me.ceUser2.tlbCercaPost = Nothing
        Me.ceUser2.tlbCreaRelazione = Nothing
        Me.ceUser2.tlbDitta1 = Nothing
        Me.ceUser2.tlbDitta10 = Nothing
        Me.ceUser2.tlbDitta2 = Nothing
        Me.ceUser2.tlbDitta3 = Nothing
        Me.ceUser2.tlbDitta4 = Nothing
        Me.ceUser2.tlbDitta5 = Nothing
        Me.ceUser2.tlbDitta6 = Nothing
        Me.ceUser2.tlbDitta7 = Nothing
        Me.ceUser2.tlbDitta8 = Nothing
        Me.ceUser2.tlbDitta9 = Nothing
        Me.ceUser2.tlbEscludiDitta = Nothing
        Me.ceUser2.tlbLista1 = Nothing
        Me.ceUser2.tlbLista10 = Nothing
        Me.ceUser2.tlbLista11 = Nothing
        Me.ceUser2.tlbLista12 = Nothing
        Me.ceUser2.tlbLista13 = Nothing
        Me.ceUser2.tlbLista14 = Nothing
        Me.ceUser2.tlbLista15 = Nothing
        Me.ceUser2.tlbLista16 = Nothing
        Me.ceUser2.tlbLista17 = Nothing
        Me.ceUser2.tlbLista18 = Nothing
        Me.ceUser2.tlbLista19 = Nothing
        Me.ceUser2.tlbLista2 = Nothing
        Me.ceUser2.tlbLista20 = Nothing
        Me.ceUser2.tlbLista3 = Nothing
        Me.ceUser2.tlbLista4 = Nothing
        Me.ceUser2.tlbLista5 = Nothing
        Me.ceUser2.tlbLista6 = Nothing
        Me.ceUser2.tlbLista7 = Nothing
        Me.ceUser2.tlbLista8 = Nothing
        Me.ceUser2.tlbLista9 = Nothing
        Me.ceUser2.tlbNotifiche = Nothing
        Me.ceUser2.tlbNuovaOff = Nothing
        Me.ceUser2.tlbNuovo = Nothing
        Me.ceUser2.tlbNuovoAppunt = Nothing
        Me.ceUser2.tlbNuovoDoc = Nothing
        Me.ceUser2.tlbNuovoOrdine = Nothing
        Me.ceUser2.tlbNuovoPost = Nothing
        Me.ceUser2.tlbRelaz = Nothing
        Me.ceUser2.tlbRimuovi = Nothing
        Me.ceUser2.Visible = False
        '
        'ceUser
        '
        Me.ceUser.AllowDrop = True
        Me.ceUser.Location = New System.Drawing.Point(2, 2)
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
        'lbBackTop
        '
        Me.lbBackTop.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBackTop.ForeColor = System.Drawing.Color.White
        Me.lbBackTop.Location = New System.Drawing.Point(0, 0)
        Me.lbBackTop.Name = "lbBackTop"
        Me.lbBackTop.NTSDbField = ""
        Me.lbBackTop.Size = New System.Drawing.Size(400, 71)
        Me.lbBackTop.TabIndex = 8
        Me.lbBackTop.Tooltip = ""
        Me.lbBackTop.UseMnemonic = False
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
        'cmdCancella
        '
        Me.cmdCancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancella.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.cmdCancella.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancella.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.cmdCancella.Appearance.Options.UseBackColor = True
        Me.cmdCancella.Appearance.Options.UseFont = True
        Me.cmdCancella.Appearance.Options.UseForeColor = True
        Me.cmdCancella.Image = CType(resources.GetObject("cmdCancella.Image"), System.Drawing.Image)
        Me.cmdCancella.ImageText = ""
        Me.cmdCancella.Location = New System.Drawing.Point(363, 2)
        Me.cmdCancella.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdCancella.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.NTSContextMenu = Nothing
        Me.cmdCancella.Size = New System.Drawing.Size(37, 34)
        Me.cmdCancella.TabIndex = 9
        Me.cmdCancella.ToolTip = "Cancella Messaggio"
        '
        'NTSXXMSGI
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXMSGI"
        Me.Size = New System.Drawing.Size(400, 73)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnLeftBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeft.ResumeLayout(False)
        Me.pnLeft.PerformLayout()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
