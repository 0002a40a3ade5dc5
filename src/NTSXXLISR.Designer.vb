<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NTSXXLISR
    Inherits NTSUserControl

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXLISR))
        Me.pnAll = New SytaVan.NTSPanel
        Me.edNomeLista = New SytaVan.NTSTextBoxStr
        Me.lbNMembri = New SytaVan.NTSLabel
        Me.lbMembri = New SytaVan.NTSLabel
        Me.lbLista = New SytaVan.NTSLabel
        Me.imgLista = New SytaVan.NTSPictureBox
        Me.lbBack = New SytaVan.NTSLabel
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.NtsBar1 = New SytaVan.NTSBar
        Me.tlbLista = New SytaVan.NTSBarSubItem
        Me.tlbModificaNome = New SytaVan.NTSBarButtonItem
        Me.tlbCancellaLista = New SytaVan.NTSBarButtonItem
        Me.tlbRimuovi = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.edNomeLista.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLista.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.edNomeLista)
        Me.pnAll.Controls.Add(Me.lbNMembri)
        Me.pnAll.Controls.Add(Me.lbMembri)
        Me.pnAll.Controls.Add(Me.lbLista)
        Me.pnAll.Controls.Add(Me.imgLista)
        Me.pnAll.Controls.Add(Me.lbBack)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(110, 48)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'edNomeLista
        '
        Me.edNomeLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNomeLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNomeLista.Location = New System.Drawing.Point(2, 20)
        Me.edNomeLista.Name = "edNomeLista"
        Me.edNomeLista.NTSDbField = ""
        Me.edNomeLista.NTSForzaVisZoom = False
        Me.edNomeLista.NTSOldValue = ""
        Me.edNomeLista.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNomeLista.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNomeLista.Properties.AutoHeight = False
        Me.edNomeLista.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNomeLista.Properties.MaxLength = 65536
        Me.edNomeLista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNomeLista.Size = New System.Drawing.Size(106, 25)
        Me.edNomeLista.TabIndex = 14
        Me.edNomeLista.Visible = False
        '
        'lbNMembri
        '
        Me.lbNMembri.AllowDrop = True
        Me.lbNMembri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbNMembri.AutoSize = True
        Me.lbNMembri.BackColor = System.Drawing.Color.DarkBlue
        Me.lbNMembri.ForeColor = System.Drawing.Color.White
        Me.lbNMembri.Location = New System.Drawing.Point(71, 4)
        Me.lbNMembri.Name = "lbNMembri"
        Me.lbNMembri.NTSDbField = ""
        Me.lbNMembri.Size = New System.Drawing.Size(13, 13)
        Me.lbNMembri.TabIndex = 13
        Me.lbNMembri.Text = "5"
        Me.lbNMembri.Tooltip = ""
        Me.lbNMembri.UseMnemonic = False
        '
        'lbMembri
        '
        Me.lbMembri.AllowDrop = True
        Me.lbMembri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbMembri.AutoSize = True
        Me.lbMembri.BackColor = System.Drawing.Color.DarkBlue
        Me.lbMembri.ForeColor = System.Drawing.Color.White
        Me.lbMembri.Location = New System.Drawing.Point(29, 4)
        Me.lbMembri.Name = "lbMembri"
        Me.lbMembri.NTSDbField = ""
        Me.lbMembri.Size = New System.Drawing.Size(41, 13)
        Me.lbMembri.TabIndex = 12
        Me.lbMembri.Text = "Membri"
        Me.lbMembri.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbMembri.Tooltip = ""
        Me.lbMembri.UseMnemonic = False
        '
        'lbLista
        '
        Me.lbLista.AllowDrop = True
        Me.lbLista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbLista.BackColor = System.Drawing.Color.DarkBlue
        Me.lbLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLista.ForeColor = System.Drawing.Color.White
        Me.lbLista.Location = New System.Drawing.Point(-1, 20)
        Me.lbLista.Name = "lbLista"
        Me.lbLista.NTSDbField = ""
        Me.lbLista.Size = New System.Drawing.Size(112, 27)
        Me.lbLista.TabIndex = 11
        Me.lbLista.Text = "Colleghi dell' amministrazione"
        Me.lbLista.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbLista.Tooltip = ""
        Me.lbLista.UseMnemonic = False
        '
        'imgLista
        '
        Me.imgLista.AllowDrop = True
        Me.imgLista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgLista.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.imgLista.EditValue = resources.GetObject("imgLista.EditValue")
        Me.imgLista.Location = New System.Drawing.Point(3, 4)
        Me.imgLista.Name = "imgLista"
        Me.imgLista.Properties.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.imgLista.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.imgLista.Properties.Appearance.Options.UseBackColor = True
        Me.imgLista.Properties.Appearance.Options.UseForeColor = True
        Me.imgLista.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgLista.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.imgLista.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgLista.Properties.ShowMenu = False
        Me.imgLista.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgLista.Size = New System.Drawing.Size(24, 13)
        Me.imgLista.TabIndex = 10
        '
        'lbBack
        '
        Me.lbBack.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBack.Location = New System.Drawing.Point(0, 0)
        Me.lbBack.Name = "lbBack"
        Me.lbBack.NTSDbField = ""
        Me.lbBack.Size = New System.Drawing.Size(110, 48)
        Me.lbBack.TabIndex = 0
        Me.lbBack.Tooltip = ""
        Me.lbBack.UseMnemonic = False
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbLista, Me.tlbModificaNome, Me.tlbCancellaLista, Me.tlbRimuovi})
        Me.NtsBarManager1.MaxItemId = 5
        '
        'NtsBar1
        '
        Me.NtsBar1.BarName = "tlbMain"
        Me.NtsBar1.DockCol = 0
        Me.NtsBar1.DockRow = 0
        Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista)})
        Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
        Me.NtsBar1.OptionsBar.DisableClose = True
        Me.NtsBar1.OptionsBar.DrawDragBorder = False
        Me.NtsBar1.OptionsBar.UseWholeRow = True
        Me.NtsBar1.Text = "tlbMain"
        Me.NtsBar1.Visible = False
        '
        'tlbLista
        '
        Me.tlbLista.Caption = "Lista"
        Me.tlbLista.Id = 1
        Me.tlbLista.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbModificaNome), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancellaLista), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRimuovi)})
        Me.tlbLista.Name = "tlbLista"
        Me.tlbLista.Visible = True
        '
        'tlbModificaNome
        '
        Me.tlbModificaNome.Caption = "Modifica nome"
        Me.tlbModificaNome.Id = 2
        Me.tlbModificaNome.Name = "tlbModificaNome"
        Me.tlbModificaNome.Visible = True
        '
        'tlbCancellaLista
        '
        Me.tlbCancellaLista.Caption = "Cancella lista"
        Me.tlbCancellaLista.Id = 3
        Me.tlbCancellaLista.Name = "tlbCancellaLista"
        Me.tlbCancellaLista.Visible = True
        '
        'tlbRimuovi
        '
        Me.tlbRimuovi.Caption = "Rimuovi"
        Me.tlbRimuovi.Id = 4
        Me.tlbRimuovi.Name = "tlbRimuovi"
        Me.tlbRimuovi.Visible = True
        '
        'NTSXXLISR
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXLISR"
        Me.Size = New System.Drawing.Size(110, 48)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        CType(Me.edNomeLista.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLista.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents lbBack As SytaVan.NTSLabel
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbLista As SytaVan.NTSBarSubItem
    Public WithEvents tlbModificaNome As SytaVan.NTSBarButtonItem
    Public WithEvents tlbCancellaLista As SytaVan.NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbRimuovi As SytaVan.NTSBarButtonItem
    Public WithEvents edNomeLista As SytaVan.NTSTextBoxStr
    Public WithEvents lbNMembri As SytaVan.NTSLabel
    Public WithEvents lbMembri As SytaVan.NTSLabel
    Public WithEvents lbLista As SytaVan.NTSLabel
    Public WithEvents imgLista As SytaVan.NTSPictureBox
End Class
