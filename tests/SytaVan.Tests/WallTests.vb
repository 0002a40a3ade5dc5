Imports SytaVan

Public Class WallTests
    Inherits Prova

    <Fact>
    Public Sub EmptyWallOpensFromTheStart()
        Query("TRUNCATE supostt CASCADE")
        Dim frm As Form = Apri("FRMXXVIMP")
        Assert.IsType(Of FRMXXVIMP)(frm)
        Dim oWall As NTSXXVISP = Trova(Of NTSXXVISP)(frm)
        Assert.NotNull(oWall)
        Assert.Empty(TrovaTutti(Of NTSXXMESS)(frm))
        NessunErrore()
    End Sub
End Class
