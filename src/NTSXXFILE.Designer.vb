Partial Class NTSXXFILE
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


    Public WithEvents pnImage As NTSPanel
    Public WithEvents pnAll As NTSPanel
    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbFile As NTSBarSubItem
    Public WithEvents tlbRimuovi As NTSBarButtonItem
    Public WithEvents NtsBar1 As NTSBar
    Public WithEvents tlbApri As NTSBarButtonItem
    Public WithEvents tlbSalva As NTSBarButtonItem
    Public WithEvents fdSalva As NTSSaveFileDialog
    Public WithEvents lbFile As NTSLabel
    Public WithEvents imgFile As NTSPictureBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnAll = New NTSPanel
        Me.lbFile = New NTSLabel
        Me.imgFile = New NTSPictureBox
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.fdSalva = New NTSSaveFileDialog
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
        CType(Me.imgFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAll.Controls.Add(Me.lbFile)
        Me.pnAll.Controls.Add(Me.imgFile)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(150, 32)
        Me.pnAll.TabIndex = 1
        Me.pnAll.Text = "NtsPanel1"
        '
        'lbFile
        '
        Me.lbFile.BackColor = System.Drawing.Color.Transparent
        Me.lbFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbFile.ForeColor = System.Drawing.Color.White
        Me.lbFile.Location = New System.Drawing.Point(34, 0)
        Me.lbFile.Name = "lbFile"
        Me.lbFile.NTSDbField = ""
        Me.lbFile.Size = New System.Drawing.Size(116, 32)
        Me.lbFile.TabIndex = 2
        Me.lbFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbFile.Tooltip = ""
        Me.lbFile.UseMnemonic = False
        '
        'imgFile
        '
        Me.imgFile.AllowDrop = True
        Me.imgFile.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.imgFile.Dock = System.Windows.Forms.DockStyle.Left
        Me.imgFile.Location = New System.Drawing.Point(0, 0)
        Me.imgFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.imgFile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgFile.Name = "imgFile"
        Me.imgFile.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgFile.Properties.Appearance.Options.UseBackColor = True
        Me.imgFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgFile.Properties.ShowMenu = False
        Me.imgFile.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgFile.Size = New System.Drawing.Size(34, 32)
        Me.imgFile.TabIndex = 3
        '
        'NTSXXFILE
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXFILE"
        Me.Size = New System.Drawing.Size(150, 32)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.imgFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
