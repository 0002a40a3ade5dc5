Imports SytaVan

Public Class WallTests
    Inherits Prova

    <Fact>
    Public Sub EmptyWallOpensFromTheStart()
        ' CASCADE also empties the tables that reference posts, so the wall opens with nothing to
        ' show.
        Query("TRUNCATE supostt CASCADE")
        Dim frm As Form = Apri("FRMXXVIMP")
        Assert.IsType(Of FRMXXVIMP)(frm)
        Dim oWall As NTSXXVISP = Trova(Of NTSXXVISP)(frm)
        Assert.NotNull(oWall)
        ' With no posts, no post card is placed on the wall.
        Assert.Empty(TrovaTutti(Of NTSXXMESS)(frm))
        NessunErrore()
    End Sub

    ''' <summary>The start opens every form and places every tile, with the parameters each reads, with no error.</summary>
    <Fact>
    Public Sub StartOpensEveryFormAndTile()
        ' The post text is stored as RTF for the tiles that render it.
        Query("INSERT INTO supostt (spt_postid, codditt, spt_opnome, spt_testo) VALUES (1, 'PROVA', 'MARIO.ROSSI', '{\rtf1\ansi Ciao}')")
        ' Each entry is a form or tile name followed by the key=value parameters it reads.
        For Each args As String() In {({"FRMXXVIMP"}), ({"FRMXXNEWP"}), ({"FRMXXNOTI", "strPar1=MARIO.ROSSI"}), ({"FRMXXNEWU"}),
                                      ({"FRMXXCANC"}), ({"FRMXXFILT"}), ({"NTSXXCOLL", "spd_tipo=C", "spd_conto=10010001"}),
                                      ({"NTSXXCOLB", "spd_tipo=C", "spd_conto=10010001"}), ({"NTSXXUSER", "strPar1=MARIO.ROSSI"}),
                                      ({"NTSXXLISR", "dPar1=1"}), ({"NTSXXMSGI", "dPar1=1"}), ({"NTSXXVISP"})}
            Assert.NotNull(Apri(args))
        Next
        ' FRMXXCOMS is opened with SYTAVAN_BIS set, as in the post notification test.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Assert.IsType(Of FRMXXCOMS)(Apri("FRMXXCOMS", "dPar1=1"))
        NessunErrore()
    End Sub
End Class
