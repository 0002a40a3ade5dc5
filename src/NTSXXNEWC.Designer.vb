<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NTSXXNEWC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXNEWC))
        Me.pnAll = New SytaVan.NTSPanel
        Me.pnFill = New SytaVan.NTSPanel
        Me.pnTestoFill = New SytaVan.NTSPanel
        Me.edMessaggio = New SytaVan.NTSRichTextBox
        Me.pnMessaggioTop = New SytaVan.NTSPanel
        Me.pnTestoBottom = New SytaVan.NTSPanel
        Me.ckRiservato = New SytaVan.NTSCheckBox
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        Me.cmdFont = New SytaVan.NTSButton
        Me.cmdColore = New SytaVan.NTSButton
        Me.lbBackBottom = New SytaVan.NTSLabel
        Me.NtsLabel1 = New SytaVan.NTSLabel
        Me.cdSelectColor = New SytaVan.NTSColorDialog
        Me.fdSelectFont = New SytaVan.NTSFontDialog
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoFill.SuspendLayout()
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestoBottom.SuspendLayout()
        CType(Me.ckRiservato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnFill)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(600, 150)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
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
        Me.pnFill.Location = New System.Drawing.Point(0, 0)
        Me.pnFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFill.Name = "pnFill"
        Me.pnFill.NTSActiveTrasparency = True
        Me.pnFill.Size = New System.Drawing.Size(600, 150)
        Me.pnFill.TabIndex = 2
        Me.pnFill.Text = "NtsPanel1"
        '
        'pnTestoFill
        '
        Me.pnTestoFill.AllowDrop = True
        Me.pnTestoFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestoFill.Appearance.Options.UseBackColor = True
        Me.pnTestoFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestoFill.Controls.Add(Me.edMessaggio)
        Me.pnTestoFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTestoFill.Location = New System.Drawing.Point(0, 0)
        Me.pnTestoFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTestoFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTestoFill.Name = "pnTestoFill"
        Me.pnTestoFill.NTSActiveTrasparency = True
        Me.pnTestoFill.Size = New System.Drawing.Size(600, 112)
        Me.pnTestoFill.TabIndex = 2
        Me.pnTestoFill.Text = "NtsPanel1"
        '
        'edMessaggio
        '
        Me.edMessaggio.AcceptsTab = True
        Me.edMessaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMessaggio.HideSelection = False
        Me.edMessaggio.Location = New System.Drawing.Point(0, 0)
        Me.edMessaggio.Name = "edMessaggio"
        Me.edMessaggio.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.edMessaggio.Size = New System.Drawing.Size(600, 112)
        Me.edMessaggio.TabIndex = 0
        Me.edMessaggio.Text = ""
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
        Me.pnTestoBottom.Controls.Add(Me.ckRiservato)
        Me.pnTestoBottom.Controls.Add(Me.cmdAnnulla)
        Me.pnTestoBottom.Controls.Add(Me.cmdConferma)
        Me.pnTestoBottom.Controls.Add(Me.cmdFont)
        Me.pnTestoBottom.Controls.Add(Me.cmdColore)
        Me.pnTestoBottom.Controls.Add(Me.lbBackBottom)
        Me.pnTestoBottom.Controls.Add(Me.NtsLabel1)
        Me.pnTestoBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestoBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnTestoBottom.Location = New System.Drawing.Point(0, 112)
        Me.pnTestoBottom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTestoBottom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTestoBottom.Name = "pnTestoBottom"
        Me.pnTestoBottom.NTSActiveTrasparency = True
        Me.pnTestoBottom.Size = New System.Drawing.Size(600, 38)
        Me.pnTestoBottom.TabIndex = 1
        Me.pnTestoBottom.Text = "NtsPanel1"
        '
        'ckRiservato
        '
        Me.ckRiservato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckRiservato.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRiservato.Location = New System.Drawing.Point(453, 1)
        Me.ckRiservato.Name = "ckRiservato"
        Me.ckRiservato.NTSCheckValue = "S"
        Me.ckRiservato.NTSUnCheckValue = "N"
        Me.ckRiservato.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRiservato.Properties.Appearance.Options.UseBackColor = True
        Me.ckRiservato.Properties.Appearance.Options.UseTextOptions = True
        Me.ckRiservato.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.ckRiservato.Properties.AutoHeight = False
        Me.ckRiservato.Properties.Caption = "Visibile solo internamente"
        Me.ckRiservato.Size = New System.Drawing.Size(89, 36)
        Me.ckRiservato.TabIndex = 15
        Me.ckRiservato.Visible = False
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.AllowDrop = True
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(1, 1)
        Me.cmdAnnulla.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAnnulla.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(50, 36)
        Me.cmdAnnulla.TabIndex = 13
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.AllowDrop = True
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(548, 1)
        Me.cmdConferma.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdConferma.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(50, 36)
        Me.cmdConferma.TabIndex = 12
        Me.cmdConferma.Text = "Pubblica"
        '
        'cmdFont
        '
        Me.cmdFont.AllowDrop = True
        Me.cmdFont.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFont.Image = CType(resources.GetObject("cmdFont.Image"), System.Drawing.Image)
        Me.cmdFont.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdFont.ImageText = ""
        Me.cmdFont.Location = New System.Drawing.Point(260, 1)
        Me.cmdFont.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdFont.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(40, 36)
        Me.cmdFont.TabIndex = 11
        Me.cmdFont.ToolTip = "Cambia font"
        '
        'cmdColore
        '
        Me.cmdColore.AllowDrop = True
        Me.cmdColore.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdColore.Image = CType(resources.GetObject("cmdColore.Image"), System.Drawing.Image)
        Me.cmdColore.ImageText = ""
        Me.cmdColore.Location = New System.Drawing.Point(301, 1)
        Me.cmdColore.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdColore.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdColore.Name = "cmdColore"
        Me.cmdColore.Size = New System.Drawing.Size(40, 36)
        Me.cmdColore.TabIndex = 8
        Me.cmdColore.ToolTip = "Cambia colore"
        '
        'lbBackBottom
        '
        Me.lbBackBottom.BackColor = System.Drawing.Color.GhostWhite
        Me.lbBackBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackBottom.Location = New System.Drawing.Point(0, 0)
        Me.lbBackBottom.Name = "lbBackBottom"
        Me.lbBackBottom.NTSDbField = ""
        Me.lbBackBottom.Size = New System.Drawing.Size(600, 37)
        Me.lbBackBottom.TabIndex = 14
        Me.lbBackBottom.Tooltip = ""
        Me.lbBackBottom.UseMnemonic = False
        '
        'NtsLabel1
        '
        Me.NtsLabel1.BackColor = System.Drawing.Color.White
        Me.NtsLabel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NtsLabel1.Location = New System.Drawing.Point(0, 37)
        Me.NtsLabel1.Name = "NtsLabel1"
        Me.NtsLabel1.NTSDbField = ""
        Me.NtsLabel1.Size = New System.Drawing.Size(600, 1)
        Me.NtsLabel1.TabIndex = 16
        Me.NtsLabel1.Tooltip = ""
        Me.NtsLabel1.UseMnemonic = False
        '
        'NTSXXNEWC
        '
        Me.Controls.Add(Me.pnAll)
        Me.Name = "NTSXXNEWC"
        Me.Size = New System.Drawing.Size(600, 150)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnTestoFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoFill.ResumeLayout(False)
        CType(Me.pnMessaggioTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTestoBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestoBottom.ResumeLayout(False)
        Me.pnTestoBottom.PerformLayout()
        CType(Me.ckRiservato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnFill As SytaVan.NTSPanel
    Public WithEvents pnTestoFill As SytaVan.NTSPanel
    Public WithEvents pnTestoBottom As SytaVan.NTSPanel
    Public WithEvents edMessaggio As SytaVan.NTSRichTextBox
    Public WithEvents pnMessaggioTop As SytaVan.NTSPanel
    Public WithEvents cmdColore As SytaVan.NTSButton
    Public WithEvents cdSelectColor As SytaVan.NTSColorDialog
    Public WithEvents cmdFont As SytaVan.NTSButton
    Public WithEvents fdSelectFont As SytaVan.NTSFontDialog
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents lbBackBottom As SytaVan.NTSLabel
    Public WithEvents ckRiservato As SytaVan.NTSCheckBox
    Public WithEvents NtsLabel1 As SytaVan.NTSLabel
End Class
