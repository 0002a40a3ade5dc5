Partial Class FRMXXSELD
    Inherits FRM__CHIL

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents lbTipo As SytaVan.NTSLabel
    Public WithEvents cbTipo As SytaVan.NTSComboBox
    Public WithEvents lbAnno As SytaVan.NTSLabel
    Public WithEvents edAnno As SytaVan.NTSTextBoxNum
    Public WithEvents lbSerie As SytaVan.NTSLabel
    Public WithEvents edSerie As SytaVan.NTSTextBoxStr
    Public WithEvents lbNumero As SytaVan.NTSLabel
    Public WithEvents edNumero As SytaVan.NTSTextBoxNum
    Public WithEvents lbRevisione As SytaVan.NTSLabel
    Public WithEvents edRevisione As SytaVan.NTSTextBoxNum
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton

    Public Sub New()
        MyBase.New()
    End Sub

    'Required By Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.pnAll = New SytaVan.NTSPanel()
        Me.lbTipo = New SytaVan.NTSLabel()
        Me.cbTipo = New SytaVan.NTSComboBox()
        Me.lbAnno = New SytaVan.NTSLabel()
        Me.edAnno = New SytaVan.NTSTextBoxNum()
        Me.lbSerie = New SytaVan.NTSLabel()
        Me.edSerie = New SytaVan.NTSTextBoxStr()
        Me.lbNumero = New SytaVan.NTSLabel()
        Me.edNumero = New SytaVan.NTSTextBoxNum()
        Me.lbRevisione = New SytaVan.NTSLabel()
        Me.edRevisione = New SytaVan.NTSTextBoxNum()
        Me.cmdConferma = New SytaVan.NTSButton()
        Me.cmdAnnulla = New SytaVan.NTSButton()
        Me.pnAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.Controls.Add(Me.lbTipo)
        Me.pnAll.Controls.Add(Me.cbTipo)
        Me.pnAll.Controls.Add(Me.lbAnno)
        Me.pnAll.Controls.Add(Me.edAnno)
        Me.pnAll.Controls.Add(Me.lbSerie)
        Me.pnAll.Controls.Add(Me.edSerie)
        Me.pnAll.Controls.Add(Me.lbNumero)
        Me.pnAll.Controls.Add(Me.edNumero)
        Me.pnAll.Controls.Add(Me.lbRevisione)
        Me.pnAll.Controls.Add(Me.edRevisione)
        Me.pnAll.Controls.Add(Me.cmdConferma)
        Me.pnAll.Controls.Add(Me.cmdAnnulla)
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 0)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(324, 190)
        Me.pnAll.TabIndex = 0
        '
        'lbTipo
        '
        Me.lbTipo.Location = New System.Drawing.Point(12, 15)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.Size = New System.Drawing.Size(80, 20)
        Me.lbTipo.Text = "Tipo"
        '
        'cbTipo
        '
        Me.cbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipo.Location = New System.Drawing.Point(100, 12)
        Me.cbTipo.Name = "cbTipo"
        Me.cbTipo.Size = New System.Drawing.Size(210, 21)
        Me.cbTipo.TabIndex = 0
        '
        'lbAnno
        '
        Me.lbAnno.Location = New System.Drawing.Point(12, 45)
        Me.lbAnno.Name = "lbAnno"
        Me.lbAnno.Size = New System.Drawing.Size(80, 20)
        Me.lbAnno.Text = "Anno"
        '
        'edAnno
        '
        Me.edAnno.Location = New System.Drawing.Point(100, 42)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(60, 20)
        Me.edAnno.TabIndex = 1
        '
        'lbSerie
        '
        Me.lbSerie.Location = New System.Drawing.Point(12, 75)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.Size = New System.Drawing.Size(80, 20)
        Me.lbSerie.Text = "Serie"
        '
        'edSerie
        '
        Me.edSerie.Location = New System.Drawing.Point(100, 72)
        Me.edSerie.Name = "edSerie"
        Me.edSerie.Size = New System.Drawing.Size(40, 20)
        Me.edSerie.TabIndex = 2
        '
        'lbNumero
        '
        Me.lbNumero.Location = New System.Drawing.Point(12, 105)
        Me.lbNumero.Name = "lbNumero"
        Me.lbNumero.Size = New System.Drawing.Size(80, 20)
        Me.lbNumero.Text = "Numero"
        '
        'edNumero
        '
        Me.edNumero.Location = New System.Drawing.Point(100, 102)
        Me.edNumero.Name = "edNumero"
        Me.edNumero.Size = New System.Drawing.Size(90, 20)
        Me.edNumero.TabIndex = 3
        '
        'lbRevisione
        '
        Me.lbRevisione.Location = New System.Drawing.Point(200, 105)
        Me.lbRevisione.Name = "lbRevisione"
        Me.lbRevisione.Size = New System.Drawing.Size(50, 20)
        Me.lbRevisione.Text = "Rev."
        '
        'edRevisione
        '
        Me.edRevisione.Location = New System.Drawing.Point(250, 102)
        Me.edRevisione.Name = "edRevisione"
        Me.edRevisione.Size = New System.Drawing.Size(60, 20)
        Me.edRevisione.TabIndex = 4
        '
        'cmdConferma
        '
        Me.cmdConferma.Location = New System.Drawing.Point(130, 145)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(85, 28)
        Me.cmdConferma.TabIndex = 5
        Me.cmdConferma.Text = "Conferma"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(225, 145)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(85, 28)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FRMXXSELD
        '
        Me.AcceptButton = Me.cmdConferma
        Me.CancelButton = Me.cmdAnnulla
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(324, 190)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMXXSELD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SELEZIONA DOCUMENTO"
        Me.pnAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
