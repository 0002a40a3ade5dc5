Partial Class NTSXXCOLB
    Inherits SytaVan.NTSXXCOLL

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ' NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    ' Non modificarla nell'editor del codice (editor codice).
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents lbPost As SytaVan.NTSLabel
    Public WithEvents cmdNuovo As SytaVan.NTSButton
    Public WithEvents lbCounter As SytaVan.NTSLabel
    Public WithEvents cmdApri As SytaVan.NTSButton

    Public Overrides Sub InitializeComponent()
        MyBase.InitializeComponent()
        Me.pnAll = MyBase.pnAll
        Me.lbPost = MyBase.lbPost
        Me.cmdNuovo = MyBase.cmdNuovo
        Me.lbCounter = MyBase.lbCounter
        Me.cmdApri = MyBase.cmdApri
        ' 
        ' pnAll
        ' 
        MyBase.pnAll.Size = New System.Drawing.Size(117, 28)
        ' 
        ' cmdNuovo
        ' 
        MyBase.cmdNuovo.Location = New System.Drawing.Point(56, 1)
        MyBase.cmdNuovo.Size = New System.Drawing.Size(26, 26)
        ' 
        ' lbPost
        ' 
        MyBase.lbPost.Location = New System.Drawing.Point(1, 4)
        MyBase.lbPost.Size = New System.Drawing.Size(33, 18)
        ' 
        ' lbCounter
        ' 
        MyBase.lbCounter.Location = New System.Drawing.Point(30, 4)
        MyBase.lbCounter.Size = New System.Drawing.Size(28, 18)
        ' 
        ' cmdApri
        ' 
        MyBase.cmdApri.Location = New System.Drawing.Point(88, 1)
        MyBase.cmdApri.Size = New System.Drawing.Size(26, 26)
        Me.Size = New System.Drawing.Size(117, 28)
    End Sub

End Class
