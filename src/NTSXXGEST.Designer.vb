Partial Class NTSXXGEST
    Inherits SytaVan.NTSUserControl

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbGest As SytaVan.NTSBarSubItem
    Public WithEvents tlbRimuovi As NTSBarButtonItem
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbApri As NTSBarButtonItem
    Public WithEvents lbLinea2 As SytaVan.NTSLabel
    Public WithEvents lbLinea1 As SytaVan.NTSLabel
    Public WithEvents tlbNuovo As NTSBarSubItem
    Public WithEvents tlbOrdine As NTSBarButtonItem
    Public WithEvents tlbDocu As NTSBarButtonItem
    Public WithEvents tlbOfferta As NTSBarButtonItem
    Public WithEvents tlbAttivita As NTSBarButtonItem
    Public WithEvents tlbCronologia As NTSBarButtonItem

    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnAll = New SytaVan.NTSPanel
        Me.lbLinea1 = New SytaVan.NTSLabel
        Me.lbLinea2 = New SytaVan.NTSLabel
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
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
        Me.pnAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAll.Controls.Add(Me.lbLinea1)
        Me.pnAll.Controls.Add(Me.lbLinea2)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(150, 32)
        Me.pnAll.TabIndex = 1
        Me.pnAll.Text = "NtsPanel1"
        '
        'lbLinea1
        '
        Me.lbLinea1.AllowDrop = True
        Me.lbLinea1.BackColor = System.Drawing.Color.Transparent
        Me.lbLinea1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbLinea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLinea1.ForeColor = System.Drawing.Color.White
        Me.lbLinea1.Location = New System.Drawing.Point(0, 0)
        Me.lbLinea1.Name = "lbLinea1"
        Me.lbLinea1.NTSDbField = ""
        Me.lbLinea1.Size = New System.Drawing.Size(150, 16)
        Me.lbLinea1.TabIndex = 2
        Me.lbLinea1.Text = "DDT Emesso 2012 5/H"
        Me.lbLinea1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lbLinea1.Tooltip = ""
        Me.lbLinea1.UseMnemonic = False
        '
        'lbLinea2
        '
        Me.lbLinea2.AllowDrop = True
        Me.lbLinea2.BackColor = System.Drawing.Color.Transparent
        Me.lbLinea2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbLinea2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLinea2.ForeColor = System.Drawing.Color.White
        Me.lbLinea2.Location = New System.Drawing.Point(0, 16)
        Me.lbLinea2.Name = "lbLinea2"
        Me.lbLinea2.NTSDbField = ""
        Me.lbLinea2.Size = New System.Drawing.Size(150, 16)
        Me.lbLinea2.TabIndex = 3
        Me.lbLinea2.Text = "Mario Esempio Tot. 400€"
        Me.lbLinea2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbLinea2.Tooltip = ""
        Me.lbLinea2.UseMnemonic = False
        '
        'NTSXXGEST
        '
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "NTSXXGEST"
        Me.Size = New System.Drawing.Size(150, 32)
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
