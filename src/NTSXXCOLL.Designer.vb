Partial Class NTSXXCOLL
    Inherits NTSUserControl

    'Control invocata dal FORM per dispose
    'UserControl esegue la pulizia in Dispose e, al termine, chiama Dispose sulla classe di base.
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

    'Richiesta da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Public WithEvents pnAll As NTSPanel
    Public WithEvents lbPost As NTSLabel
    Public WithEvents cmdNuovo As NTSButton
    Public WithEvents lbCounter As NTSLabel
    Public WithEvents cmdApri As NTSButton
    Public Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NTSXXCOLL))
        Me.pnAll = New SytaVan.NTSPanel()
        Me.cmdNuovo = New SytaVan.NTSButton()
        Me.lbPost = New SytaVan.NTSLabel()
        Me.lbCounter = New SytaVan.NTSLabel()
        Me.cmdApri = New SytaVan.NTSButton()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.cmdNuovo)
        Me.pnAll.Controls.Add(Me.lbPost)
        Me.pnAll.Controls.Add(Me.lbCounter)
        Me.pnAll.Controls.Add(Me.cmdApri)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(97, 22)
        Me.pnAll.TabIndex = 1
        Me.pnAll.Text = "NtsPanel1"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.AllowFocus = False
        Me.cmdNuovo.Image = CType(resources.GetObject("cmdNuovo.Image"), System.Drawing.Image)
        Me.cmdNuovo.ImageText = ""
        Me.cmdNuovo.Location = New System.Drawing.Point(56, 3)
        Me.cmdNuovo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNuovo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(16, 16)
        Me.cmdNuovo.TabIndex = 603
        Me.cmdNuovo.TabStop = False
        Me.cmdNuovo.ToolTip = "Nuovo Post"
        '
        'lbPost
        '
        Me.lbPost.BackColor = System.Drawing.Color.Transparent
        Me.lbPost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPost.Location = New System.Drawing.Point(1, 2)
        Me.lbPost.Name = "lbPost"
        Me.lbPost.NTSDbField = ""
        Me.lbPost.Size = New System.Drawing.Size(33, 18)
        Me.lbPost.TabIndex = 0
        Me.lbPost.Text = "Post"
        Me.lbPost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbPost.Tooltip = ""
        Me.lbPost.UseMnemonic = False
        '
        'lbCounter
        '
        Me.lbCounter.BackColor = System.Drawing.Color.Transparent
        Me.lbCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCounter.ForeColor = System.Drawing.Color.Crimson
        Me.lbCounter.Location = New System.Drawing.Point(28, 2)
        Me.lbCounter.Name = "lbCounter"
        Me.lbCounter.NTSDbField = ""
        Me.lbCounter.Size = New System.Drawing.Size(28, 18)
        Me.lbCounter.TabIndex = 1
        Me.lbCounter.Text = "99"
        Me.lbCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCounter.Tooltip = ""
        Me.lbCounter.UseMnemonic = False
        '
        'cmdApri
        '
        Me.cmdApri.AllowFocus = False
        Me.cmdApri.Image = CType(resources.GetObject("cmdApri.Image"), System.Drawing.Image)
        Me.cmdApri.ImageText = ""
        Me.cmdApri.Location = New System.Drawing.Point(76, 3)
        Me.cmdApri.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApri.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(16, 16)
        Me.cmdApri.TabIndex = 603
        Me.cmdApri.TabStop = False
        Me.cmdApri.ToolTip = "Mostra Post"
        '
        'NTSXXCOLL
        '
        Me.Controls.Add(Me.pnAll)
        Me.Name = "NTSXXCOLL"
        Me.Size = New System.Drawing.Size(97, 22)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
