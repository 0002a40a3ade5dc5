Imports System.ComponentModel

Partial Class FRMXXVIMP
	Inherits SytaVan.FRM__CHIL

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not components Is Nothing Then
			components.Dispose()
		End If
        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents pnAll As NTSPanel
    Public WithEvents cePost As NTSXXVISP


	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer


	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Public Overridable Sub InitializeComponent()
        Me.pnAll = New NTSPanel
        Me.cePost = New NTSXXVISP
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAll.SuspendLayout()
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
        Me.frmAuto.Appearance.BackColor = System.Drawing.SystemColors.GradientActiveCaption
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
        Me.pnAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.pnAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAll.Controls.Add(Me.cePost)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(632, 446)
        Me.pnAll.TabIndex = 0
        Me.pnAll.Text = "NtsPanel1"
        '
        'cePost
        '
        Me.cePost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cePost.Location = New System.Drawing.Point(0, 0)
        Me.cePost.Name = "cePost"
        Me.cePost.Size = New System.Drawing.Size(632, 446)
        Me.cePost.strNomeCampo = ""
        Me.cePost.TabIndex = 0
        '
        'FRMXXVIMP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.pnAll)
        Me.MinimizeBox = False
        Me.Name = "FRMXXVIMP"
        Me.Text = "POST"

        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
