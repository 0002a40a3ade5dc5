Partial Class FRMXXWEBP
  Inherits FRM__CHIL

  Public WithEvents pnAll As SytaVan.NTSPanel
  Public WithEvents wbPage As SytaVan.NTSWebBrowser
  Public WithEvents edSiteLink As SytaVan.NTSTextBoxStr
  Public WithEvents pnTop As SytaVan.NTSPanel
  Public WithEvents cmdEsci As SytaVan.NTSButton
  Public WithEvents cmdIndietro As SytaVan.NTSButton
  Public WithEvents cmdConferma As SytaVan.NTSButton
  Public WithEvents pnFill As SytaVan.NTSPanel

  Public Sub New()
    MyBase.New()
  End Sub

  'Required By Windows Form Designer
  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMXXWEBP))
        Me.pnAll = New SytaVan.NTSPanel()
        Me.pnFill = New SytaVan.NTSPanel()
        Me.wbPage = New SytaVan.NTSWebBrowser()
        Me.pnTop = New SytaVan.NTSPanel()
        Me.cmdEsci = New SytaVan.NTSButton()
        Me.cmdIndietro = New SytaVan.NTSButton()
        Me.cmdConferma = New SytaVan.NTSButton()
        Me.edSiteLink = New SytaVan.NTSTextBoxStr()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFill.SuspendLayout()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.edSiteLink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnAll.Controls.Add(Me.pnTop)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(592, 385)
        Me.pnAll.TabIndex = 5
        Me.pnAll.Text = "NtsPanel1"
        '
        'pnFill
        '
        Me.pnFill.AllowDrop = True
        Me.pnFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFill.Appearance.Options.UseBackColor = True
        Me.pnFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnFill.Controls.Add(Me.wbPage)
        Me.pnFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnFill.Location = New System.Drawing.Point(0, 40)
        Me.pnFill.Name = "pnFill"
        Me.pnFill.Size = New System.Drawing.Size(592, 345)
        Me.pnFill.TabIndex = 3
        Me.pnFill.Text = "NtsPanel1"
        '
        'wbPage
        '
        Me.wbPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbPage.Location = New System.Drawing.Point(2, 2)
        Me.wbPage.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbPage.Name = "wbPage"
        Me.wbPage.ScriptErrorsSuppressed = True
        Me.wbPage.Size = New System.Drawing.Size(588, 341)
        Me.wbPage.TabIndex = 0
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnTop.Controls.Add(Me.cmdEsci)
        Me.pnTop.Controls.Add(Me.cmdIndietro)
        Me.pnTop.Controls.Add(Me.cmdConferma)
        Me.pnTop.Controls.Add(Me.edSiteLink)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(592, 40)
        Me.pnTop.TabIndex = 2
        Me.pnTop.Text = "NtsPanel1"
        '
        'cmdEsci
        '
        Me.cmdEsci.Image = CType(resources.GetObject("cmdEsci.Image"), System.Drawing.Image)
        Me.cmdEsci.ImageText = ""
        Me.cmdEsci.Location = New System.Drawing.Point(2, 2)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(40, 36)
        Me.cmdEsci.TabIndex = 4
        Me.cmdEsci.ToolTip = "Esci"
        '
        'cmdIndietro
        '
        Me.cmdIndietro.Image = CType(resources.GetObject("cmdIndietro.Image"), System.Drawing.Image)
        Me.cmdIndietro.ImageText = ""
        Me.cmdIndietro.Location = New System.Drawing.Point(45, 2)
        Me.cmdIndietro.Name = "cmdIndietro"
        Me.cmdIndietro.Size = New System.Drawing.Size(40, 36)
        Me.cmdIndietro.TabIndex = 3
        Me.cmdIndietro.ToolTip = "Pagina precedente"
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.Image = CType(resources.GetObject("cmdConferma.Image"), System.Drawing.Image)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(550, 2)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(40, 36)
        Me.cmdConferma.TabIndex = 2
        Me.cmdConferma.ToolTip = "Conferma link"
        '
        'edSiteLink
        '
        Me.edSiteLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edSiteLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.edSiteLink.EditValue = "www.google.it"
        Me.edSiteLink.Location = New System.Drawing.Point(88, 8)
        Me.edSiteLink.Name = "edSiteLink"
        Me.edSiteLink.NTSDbField = ""
        Me.edSiteLink.NTSForzaVisZoom = False
        Me.edSiteLink.NTSOldValue = "www.google.it"
        Me.edSiteLink.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edSiteLink.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edSiteLink.Properties.AutoHeight = False
        Me.edSiteLink.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edSiteLink.Properties.MaxLength = 65536
        Me.edSiteLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edSiteLink.Size = New System.Drawing.Size(458, 26)
        Me.edSiteLink.TabIndex = 1
        '
        'FRMXXWEBP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(592, 385)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FRMXXWEBP"
        Me.Text = "PERMESSI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFill.ResumeLayout(False)
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        CType(Me.edSiteLink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
