Imports System.IO
Imports SytaVan

''' <summary>Posts and comments: the wall, the composer, the post view, votes, attachments and the record tile.
''' Operator admin (group 0, internal) unless a test says otherwise; relations of admin: 1 MARIO.ROSSI (list 1),
''' 2 ANNA.VERDI (list 2), 3 LUCA.BIANCHI.</summary>
Public Class PostTests
    Inherits Prova

    ''' <summary>
    ''' Allegato writes this file; its file name is what the composer stores as spd_path.
    ''' </summary>
    Private Shared ReadOnly strAllegato As String = "/tmp/tposts_allegato.txt"

    ''' <summary>A post written lMinuti minutes ago (plain text).</summary>
    Private Shared Sub Post(ByVal lId As Integer, ByVal strAutore As String, ByVal strTesto As String, Optional ByVal lMinuti As Integer = 0)
        ' Both the creation time and spt_ultagg are set lMinuti minutes in the past, so a larger
        ' lMinuti gives an older post. Example: lMinuti 10 lets any later update move spt_ultagg
        ' forward.
        Query("INSERT INTO supostt (spt_postid, codditt, spt_opnome, spt_dtorpost, spt_testo, spt_ultagg) VALUES (@p0, 'PROVA', @p1, now() - @p3 * INTERVAL '1 minute', @p2, now() - @p3 * INTERVAL '1 minute')",
              lId, strAutore, strTesto, lMinuti)
    End Sub

    Private Shared Sub Commento(ByVal lId As Integer, ByVal lRiga As Integer, ByVal strAutore As String, ByVal strTesto As String, Optional ByVal strRis As String = "N")
        ' Each comment is timed lRiga seconds after its post, so comments sort by row.
        ' spc_riservato "S" makes a comment reserved.
        Query("INSERT INTO supostco (spc_postid, spc_riga, spc_opnome, spc_dtorcomm, spc_testo, spc_riservato) VALUES (@p0, @p1, @p2, (SELECT spt_dtorpost FROM supostt WHERE spt_postid = @p0) + @p1 * INTERVAL '1 second', @p3, @p4)",
              lId, lRiga, strAutore, strTesto, strRis)
    End Sub

    ''' <summary>
    ''' Reads the first column of the first row; it throws when the query returns nothing.
    ''' </summary>
    Private Shared Function Scalare(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Object
        Return Query(strSql, aParams).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Collects every post card under c, newest id first, matching the wall's order.
    ''' </summary>
    Private Shared Function Carte(ByVal c As Control) As List(Of NTSXXMESS)
        Return TrovaTutti(Of NTSXXMESS)(c).OrderByDescending(Function(m) m.lPostId).ToList
    End Function

    ''' <summary>
    ''' The operator variable is set before the CLE__MENU is created, and the returned menu then
    ''' queries as that operator.
    ''' </summary>
    Private Shared Function Utente(ByVal strOperatore As String) As CLE__MENU
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", strOperatore)
        Return New CLE__MENU
    End Function

    ''' <summary>
    ''' Builds the one-row FILTRI table with neutral defaults: empty strings, zero numbers and a
    ''' very wide date range. The defaults are then overridden by name/value pairs. Example:
    ''' Filtro("xx_creato", "MARIO.ROSSI") sets only the author.
    ''' </summary>
    Private Shared Function Filtro(ByVal ParamArray aCoppie() As Object) As DataTable
        Dim dtt As New DataTable("FILTRI")
        For Each c As String In {"xx_codart", "xx_creato", "xx_commentato", "xx_serie", "xx_nomefile", "xx_testo", "xx_rtf", "xx_allegati"}
            dtt.Columns.Add(c, GetType(String)).DefaultValue = ""
        Next
        For Each c As String In {"xx_clie", "xx_vers", "xx_num", "xx_anno"}
            dtt.Columns.Add(c, GetType(Integer)).DefaultValue = 0
        Next
        dtt.Columns.Add("xx_datada", GetType(Date)).DefaultValue = #1/1/1900#
        dtt.Columns.Add("xx_dataa", GetType(Date)).DefaultValue = #12/31/2099#
        Dim dtr As DataRow = dtt.NewRow
        ' Pairs are read two at a time; an odd count throws on the missing value.
        For i As Integer = 0 To aCoppie.Length - 1 Step 2
            dtr(CStr(aCoppie(i))) = aCoppie(i + 1)
        Next
        dtt.Rows.Add(dtr)
        Return dtt
    End Function

    ''' <summary>
    ''' Asks for up to 50 posts visible to the menu's operator, asserts the call succeeds, and
    ''' returns the ids sorted ascending, so results do not depend on the wall's order.
    ''' </summary>
    Private Shared Function Notizie(ByVal oMenu As CLE__MENU, Optional ByVal dttFiltri As DataTable = Nothing) As Integer()
        Dim dtt As DataTable = Nothing
        Assert.True(oMenu.SocialGetNotizie(50, dttFiltri, dtt))
        Return dtt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("spt_postid"))).OrderBy(Function(i) i).ToArray
    End Function

    Private Shared Sub Allegato()
        File.WriteAllText(strAllegato, "contenuto di prova")
    End Sub

    ''' <summary>The wall in cards: the latest 5 posts, each with author, text, visibility and the last comments; "Mostra più notizie" adds the rest.</summary>
    <Fact>
    Public Sub WallShowsLatestCardsAndMoreOnRequest()
        ' Post i is 100 − i minutes old, so post 7 is the newest and post 1 the oldest.
        For i As Integer = 1 To 7
            Post(i, "MARIO.ROSSI", "Notizia " & i, 100 - i)
        Next
        For r As Integer = 1 To 4
            Commento(7, r, "LUCA.BIANCHI", "Commento " & r)
        Next
        ' Post 6 becomes admin's, addressed to relation 3, so its visibility label differs from
        ' public post 5.
        Query("UPDATE supostt SET spt_opnome = 'admin' WHERE spt_postid = 6")
        Query("INSERT INTO supostar VALUES (6, 3)")
        ' The web link gives post 7 one tile, and LUCA.BIANCHI's vote gives it a count of 1.
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, spd_path) VALUES (7, 1, 'W', 'http://example.com/')")
        Query("INSERT INTO supostlk VALUES (7, 0, 'LUCA.BIANCHI', 'S')")
        Query("UPDATE supostt SET spt_dtorpost = '2026-11-20 10:00' WHERE spt_postid = 1")
        Dim frm As Form = Apri("FRMXXVIMP")
        Dim oWall As NTSXXVISP = Trova(Of NTSXXVISP)(frm)
        Dim l As List(Of NTSXXMESS) = Carte(frm)
        ' The first load shows only the five newest posts.
        Assert.Equal({7, 6, 5, 4, 3}, l.Select(Function(m) m.lPostId))
        Dim m7 As NTSXXMESS = l(0)
        Assert.Contains("Notizia 7", m7.edPrimoMessaggio.Text)
        Assert.Equal(1, m7.arFile.Count)
        Assert.Contains("1", m7.cmdSiPiace.Text)
        ' Of post 7's four comments the card shows some but not all, and offers the button to show
        ' the rest.
        Assert.True(m7.arCommenti.Count < 4 AndAlso m7.arCommenti.Count > 0)
        Assert.True(m7.cmdTuttiComm.Visible)
        Assert.NotEqual(l(1).lbVisibile.Text, l(2).lbVisibile.Text)
        ' Mostra più notizie adds the two older posts.
        oWall.cmdMostraAltreNotizie_Click(Nothing, Nothing) : Pump()
        Assert.Equal({7, 6, 5, 4, 3, 2, 1}, Carte(frm).Select(Function(m) m.lPostId))
        ' Post 1's creation date is shown as day.month.year with dots.
        Assert.Equal("20.11.2026", Carte(frm).Last.lbDataCreazione.Text)
        ' the mouse wheel turned past the end of the feed stops there
        Assert.True(oWall.vScrollNotizie.Visible)
        ' One hundred notches down (delta −120 each) go well past the end; the value must stop at
        ' Maximum.
        For i As Integer = 1 To 100
            oWall.NTSXXVISP_MouseWheel(oWall, New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Next
        Assert.Equal(oWall.vScrollNotizie.Maximum, oWall.vScrollNotizie.Value)
        NessunErrore()
    End Sub

    ''' <summary>The wall in grids: one row a post with its latest comment, text as plain text.</summary>
    <Fact>
    Public Sub WallGridListsPostsWithTheirLastComment()
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        ' The RTF text must show in the grid as plain text.
        Post(1, "MARIO.ROSSI", "{\rtf1\ansi Testo ricco}", 10)
        Post(2, "LUCA.BIANCHI", "Seconda", 5)
        Commento(1, 1, "ANNA.VERDI", "Vecchio")
        Commento(1, 2, "LUCA.BIANCHI", "Ultimo")
        Dim frm As Form = Apri("FRMXXVIMP")
        Dim oWall As NTSXXVISP = Trova(Of NTSXXVISP)(frm)
        ' In the grid layout no card controls are created.
        Assert.Empty(TrovaTutti(Of NTSXXMESS)(frm))
        Dim dtt As DataTable = DirectCast(oWall.dcNotizie.DataSource, DataTable)
        Dim r1 As DataRow = dtt.Select("spt_postid = 1")(0)
        Assert.Equal("Testo ricco", CStr(r1("spt_testo")))
        ' The latest comment is row 2, timed later than row 1, so its author and text fill the
        ' row.
        Assert.Equal("LUCA.BIANCHI", CStr(r1("spc_opnome")))
        Assert.Equal("Ultimo", CStr(r1("spc_testo")))
        Assert.Equal(2, dtt.Rows.Count)
        NessunErrore()
    End Sub

    ''' <summary>The wall of one user (filter table), and FRMXXFILT's criteria from the start; F5 on an order type picks the order and keeps the form's result.</summary>
    <Fact>
    Public Sub FilterDialogNarrowsTheWall()
        Post(1, "MARIO.ROSSI", "Ordine in arrivo", 3)
        Post(2, "LUCA.BIANCHI", "Altro", 2)
        Post(3, "MARIO.ROSSI", "Niente", 1)
        ' Post 1 is linked to order R 2026/7, the only post that the order filter later keeps.
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, codditt, spd_tipork, spd_anno, spd_serie, spd_numdoc) VALUES (1, 1, 'O', 'PROVA', 'R', 2026, ' ', 7)")
        Dim oMenu As New CLE__MENU
        ' The filter passed in ctlPar1 limits the wall to MARIO.ROSSI's posts, newest first: 3 and
        ' 1.
        Dim frmU As Form = oMenu.RunChild("SytaVan", "FRMXXVIMP", "", "PROVA", "", "BNXXSOCI", New CLE__CLDP With {.ctlPar1 = Filtro("xx_creato", "MARIO.ROSSI")}, "", False, True)
        Pump(800)
        Assert.Equal({3, 1}, Carte(frmU).Select(Function(m) m.lPostId))

        Modali("FRMXXSEOR") = Function(f)
                                  Dim s As FRMXXSEOR = DirectCast(f, FRMXXSEOR)
                                  s.edNumero.Text = "7"
                                  s.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        Modali("FRMXXFILT") = Function(f)
                                  Dim flt As FRMXXFILT = DirectCast(f, FRMXXFILT)
                                  ' Type "3" must make the customer field reachable and type "4"
                                  ' the article field.
                                  flt.cbXx_allegati.SelectedValue = "3" : Pump(100)
                                  Assert.True(Raggiungibile(flt.edXx_clie))
                                  flt.cbXx_allegati.SelectedValue = "4" : Pump(100)
                                  Assert.True(Raggiungibile(flt.edXx_codart))
                                  ' The date is typed in day/month/year form and is expected in
                                  ' dttFiltri once the fields are validated.
                                  flt.edXx_dataa.Text = "30/12/2098"
                                  flt.cbXx_allegati.SelectedValue = "R" : Pump(100)
                                  flt.edXx_anno.Text = "2026"
                                  flt.edXx_num.Focus() : Pump(100)
                                  ' F5 on the number field with type R opens FRMXXSEOR, whose
                                  ' handler answers 7.
                                  flt.FRMXXFILT_Keydown(flt, New KeyEventArgs(Keys.F5))
                                  Assert.Equal("7", flt.edXx_num.Text.Trim)
                                  flt.ValidateChildren() ' as leaving each field does
                                  Assert.Equal(#12/30/2098#, flt.dttFiltri.Rows(0)("xx_dataa"))
                                  flt.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        ' Confirming the filter opens the wall, so Apri returns a FRMXXVIMP that shows only post
        ' 1.
        Dim frm As Form = Apri("FRMXXFILT")
        Assert.IsType(Of FRMXXVIMP)(frm)
        Assert.Equal({1}, Carte(frm).Select(Function(m) m.lPostId))
        NessunErrore()
    End Sub

    ''' <summary>The composer in cards: text, a file (path with "/"), a web page and a recipient; Pubblica stores them and the wall shows the post.</summary>
    <Fact>
    Public Sub ComposerPublishesPostWithAttachmentsAndRecipient()
        Allegato()
        Dim frm As Form = Apri("FRMXXNEWP")
        Dim ceNewt As NTSXXNEWT = Trova(Of NTSXXNEWT)(frm)
        ceNewt.edMessaggio.Text = "Nuovo post"
        ' The path uses "/", and only the file name is expected in spd_path.
        Assert.True(ceNewt.AggiungiFile(strAllegato, ""))
        Assert.True(ceNewt.AggiungiWeb("http://example.com/"))
        ' a tile dropped in after the web page and then dropped on the delete button goes again
        ceNewt.NTSXXNEWT_DragDrop(ceNewt, New DragEventArgs(New DataObject(New NTSXXFILE With {.strFile = "trascinato.txt", .strId = "T1"}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)) : Pump()
        ' Dropping that tile on the delete button with a Link effect removes it, leaving two.
        ceNewt.NTSXXNEWT_DragDrop(ceNewt.cmdCancFile, New DragEventArgs(New DataObject(ceNewt.arFile(2)), 0, 0, 0, DragDropEffects.Link, DragDropEffects.Link))
        Assert.Equal(2, ceNewt.arFile.Count)
        ' MARIO.ROSSI is relation 1, which is what supostar must hold after publishing.
        Assert.True(ceNewt.AggiungiUtente("MARIO.ROSSI"))
        Pump()
        ceNewt.cmdConferma.PerformClick() : Pump()
        ' After Pubblica the form is either disposed or hidden.
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        Dim t As DataRow = Query("SELECT * FROM supostt").Rows(0)
        Assert.Equal("admin", CStr(t("spt_opnome")))
        Dim d As DataTable = Query("SELECT spd_tipo, spd_path, spd_idfile FROM supostd WHERE spd_postid = @p0 ORDER BY spd_riga", t("spt_postid"))
        Assert.Equal({"F|tposts_allegato.txt", "W|http://example.com/"}, d.Rows.Cast(Of DataRow).Select(Function(r) r("spd_tipo") & "|" & r("spd_path")))
        ' The file is copied into a folder named by its spd_idfile under the social files folder.
        Assert.True(File.Exists(Path.Combine(New CLE__MENU().getSocialFilesDir() & CStr(d.Rows(0)("spd_idfile")), "tposts_allegato.txt")))
        Assert.Equal(1, CInt(Scalare("SELECT spar_relid FROM supostar")))
        Dim frmW As Form = Apri("FRMXXVIMP")
        Dim m As NTSXXMESS = Carte(frmW).Single
        Assert.Contains("Nuovo post", m.edPrimoMessaggio.Text)
        Assert.Equal(2, m.arFile.Count)
        NessunErrore()
    End Sub

    ''' <summary>The composer in grids: a dropped file tile keeps its name; Annulla stores nothing; Pubblica stores the file.</summary>
    <Fact>
    Public Sub GridComposerKeepsDroppedTileAndAnnullaStoresNothing()
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Allegato()
        Dim frm0 As Form = Apri("FRMXXNEWP")
        Dim ce0 As NTSXXNEWT = Trova(Of NTSXXNEWT)(frm0)
        ce0.edMessaggio.Text = "Da scartare"
        ' Annulla must leave supostt empty.
        ce0.cmdAnnulla.PerformClick() : Pump()
        Assert.Equal(0, CInt(Scalare("SELECT count(*) FROM supostt")))

        Dim frm As Form = Apri("FRMXXNEWP")
        Dim ceNewt As NTSXXNEWT = Trova(Of NTSXXNEWT)(frm)
        Dim oTile As New NTSXXFILE With {.strFile = "trascinato.txt", .strId = "T1"}
        ceNewt.NTSXXNEWT_DragDrop(ceNewt, New DragEventArgs(New DataObject(oTile), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ceNewt.edMessaggio.Text = "Con file trascinato"
        ceNewt.cmdConferma.PerformClick() : Pump()
        Dim d As DataRow = Query("SELECT spd_tipo, spd_path, spd_idfile FROM supostd").Rows(0)
        ' A dropped tile is stored with its own name and id, T1, not with a new copy.
        Assert.Equal("F|trascinato.txt|T1", d("spd_tipo") & "|" & d("spd_path") & "|" & d("spd_idfile"))
        NessunErrore()
    End Sub

    ''' <summary>In both layouts: a caller opens the composer pre-filled (file, a lead link, recipients, text, publish at once);
    ''' the record tile then counts the post, "+" opens the composer linked to it and the book opens the filtered wall.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub PrefilledComposerAndRecordTile(ByVal bBis As Boolean)
        ' Both layouts are run: "1" gives grids and "0" gives cards.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", If(bBis, "1", "0"))
        Allegato()
        Dim oMenu As New CLE__MENU
        ' A query builds a DataRow with spd_tipo L, the company and lead 1, the shape the composer
        ' reads from ctlPar2.
        Dim dttLead As DataTable = Query("SELECT 'L'::varchar AS spd_tipo, 'PROVA'::varchar AS codditt, 1 AS spd_int1")
        ' strPar1 is a file and ctlPar2 a link. strPar2 holds pipe-separated recipients and
        ' strPar3 the RTF text. bPar1 publishes at once.
        Dim p As New CLE__CLDP With {.strPar1 = strAllegato, .ctlPar2 = dttLead.Rows(0), .strPar2 = "MARIO.ROSSI|LUCA.BIANCHI", .strPar3 = "{\rtf1\ansi Precompilato}", .bPar1 = True}
        oMenu.RunChild("SytaVan", "FRMXXNEWP", "", "PROVA", "", "BNXXSOCI", p, "", False, True)
        Pump()
        ' A RichTextBox turns the stored RTF back into plain text for the comparison.
        Assert.Equal("Precompilato", New RichTextBox With {.Rtf = CStr(Scalare("SELECT spt_testo FROM supostt"))}.Text.Trim)
        ' The file row's company is replaced by PROVA in the projection, so only the lead row's
        ' codditt is compared. The file row has spd_int1 0.
        Assert.Equal({"F|PROVA|0", "L|PROVA|1"}, Query("SELECT spd_tipo, codditt, spd_int1 FROM supostd ORDER BY spd_tipo").Rows.Cast(Of DataRow).Select(Function(r) r("spd_tipo") & "|" & If(CStr(r("spd_tipo")) = "F", "PROVA", r("codditt")) & "|" & r("spd_int1")))
        ' Two recipients give two supostar rows.
        Assert.Equal(2L, Scalare("SELECT count(*) FROM supostar"))

        ' Without recipients bPar1 does not publish: the caller learns it from bPar5.
        Dim p2 As New CLE__CLDP With {.strPar3 = "x", .bPar1 = True}
        oMenu.RunChild("SytaVan", "FRMXXNEWP", "", "PROVA", "", "BNXXSOCI", p2, "", False, True)
        Pump()
        ' With no recipients the composer does not publish, and it sets bPar5.
        Assert.True(p2.bPar5)
        Assert.Equal(1L, Scalare("SELECT count(*) FROM supostt"))

        ' Both tile controls, opened on lead 1, must count the one post linked to it.
        For Each strTile As String In {"NTSXXCOLL", "NTSXXCOLB"}
            Dim frm As Form = Apri(strTile, "spd_tipo=L", "spd_int1=1")
            Assert.Contains("1", TrovaTutti(Of Control)(frm).First(Function(c) c.Name = "lbCounter").Text)
        Next
        Dim oColl As NTSXXCOLL = Trova(Of NTSXXCOLL)(Aperta("NTSXXCOLL"))
        Modali("FRMXXNEWP") = Function(f)
                                  Dim ce As NTSXXNEWT = Trova(Of NTSXXNEWT)(f)
                                  ce.edMessaggio.Text = "Dal riquadro"
                                  ce.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        ' "+" opens the composer modally, and the handler publishes a post that the tile links to
        ' lead 1.
        oColl.cmdNuovo_Click(Nothing, Nothing) : Pump()
        Assert.Equal(2L, Scalare("SELECT count(*) FROM supostd WHERE spd_tipo = 'L' AND spd_int1 = 1 AND codditt = 'PROVA'"))
        Assert.Contains("2", TrovaTutti(Of Control)(oColl).First(Function(c) c.Name = "lbCounter").Text)
        ' The book opens the wall filtered to the lead; it must show both posts in either layout.
        oColl.cmdApri_Click(Nothing, Nothing) : Pump(800)
        Dim frmW As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) TypeOf f Is FRMXXVIMP)
        Assert.Equal(2, If(bBis, DirectCast(Trova(Of NTSXXVISP)(frmW).dcNotizie.DataSource, DataTable).Rows.Count, Carte(frmW).Count))
        NessunErrore()
    End Sub

    ''' <summary>The card's "Mostra gli altri n commenti" shows them all; in the grid "Apri" opens FRMXXCOMS with the post and its comments.</summary>
    <Fact>
    Public Sub PostWithAllItsComments()
        Post(1, "MARIO.ROSSI", "Discussione")
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, spd_path, spd_idfile) VALUES (1, 1, 'F', 'nota.txt', 'N1')")
        For r As Integer = 1 To 5
            Commento(1, r, "LUCA.BIANCHI", "Risposta " & r)
        Next
        Dim m As NTSXXMESS = Carte(Apri("FRMXXVIMP")).Single
        ' Five comments are more than the card shows at first.
        Assert.True(m.arCommenti.Count < 5)
        m.cmdTuttiMessaggi_Click(Nothing, Nothing) : Pump()
        Assert.Equal(5, m.arCommenti.Count)
        Assert.False(m.cmdTuttiComm.Visible)

        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Dim oWall As NTSXXVISP = Trova(Of NTSXXVISP)(Apri("FRMXXVIMP"))
        Dim lPost As Integer = -1, nComm As Integer = -1, strAperto As String = ""
        FRM__CHIL.ProcessHook = Sub(strFile, strArg) strAperto = strFile
        ' The handler reads the post view's post id and rows (the post plus its five comments),
        ' then opens the stored file.
        Modali("FRMXXCOMS") = Function(f)
                                  lPost = DirectCast(f, FRMXXCOMS).lPostId
                                  nComm = DirectCast(f, FRMXXCOMS).dttComm.Rows.Count
                                  DirectCast(f, FRMXXCOMS).cmdApriFile.PerformClick() ' the stored file, under its id
                                  Return DialogResult.OK
                              End Function
        oWall.cmdApri_Click(Nothing, Nothing) : Pump()
        Assert.Equal(1, lPost)
        Assert.Equal(6, nComm) ' the post and its 5 comments
        ' The stored file is opened from its id folder, N1, under the social files folder.
        Assert.Equal(New CLE__MENU().getSocialFilesDir() & "N1\nota.txt", strAperto)
        NessunErrore()
    End Sub

    ''' <summary>For, then against (the vote changes), against again (withdrawn), undecided; a vote on a comment; counts on the buttons.</summary>
    <Fact>
    Public Sub VotesChangeAndWithdraw()
        Post(1, "MARIO.ROSSI", "Votatemi")
        Commento(1, 1, "LUCA.BIANCHI", "Io voto")
        ' LUCA.BIANCHI's existing vote for makes the count 2 once admin votes for.
        Query("INSERT INTO supostlk VALUES (1, 0, 'LUCA.BIANCHI', 'S')")
        Dim m As NTSXXMESS = Carte(Apri("FRMXXVIMP")).Single
        ' Lists admin's votes as row, operator and value, for example "0adminS" for a vote for on
        ' the post.
        Dim Voti As Func(Of String) = Function() String.Join(",", Query("SELECT spk_riga || spk_opnome || spk_valore FROM supostlk WHERE spk_opnome = 'admin' ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        m.cmdSiPiace_Click(Nothing, Nothing) : Pump(200)
        Assert.Equal("0adminS", Voti())
        Assert.Contains("2", m.cmdSiPiace.Text)
        ' Voting against replaces the vote for: each button then counts 1.
        m.cmdNoPiace_Click(Nothing, Nothing) : Pump(200)
        Assert.Equal("0adminN", Voti())
        Assert.Contains("1", m.cmdSiPiace.Text)
        Assert.Contains("1", m.cmdNoPiace.Text)
        ' Pressing the same vote again withdraws it.
        m.cmdNoPiace_Click(Nothing, Nothing) : Pump(200)
        Assert.Equal("", Voti())
        m.cmdForsePiace_Click(Nothing, Nothing) : Pump(200)
        Assert.Equal("0adminF", Voti())
        Dim c As NTSXXCOMM = DirectCast(m.arCommenti(0), NTSXXCOMM)
        ' A vote on comment row 1 is stored beside the post vote, not in place of it.
        c.cmdSiPiace_Click(Nothing, Nothing) : Pump(200)
        Assert.Equal("0adminF,1adminS", Voti())
        Assert.Contains("1", c.cmdSiPiace.Text)
        NessunErrore()
    End Sub

    ''' <summary>A public and an internal comment through NTSXXNEWC; then the comment and the post are deleted from the card.</summary>
    <Fact>
    Public Sub CommentAndDelete()
        Post(1, "admin", "Commentate")
        Dim frm As Form = Apri("FRMXXVIMP")
        Dim m As NTSXXMESS = Carte(frm).Single
        For Each bInterno As Boolean In {False, True}
            ' Each pass opens the comment editor inside the card. The first comment is public
            ' ("N") and the second internal ("S").
            m.cmdCommenta_Click(Nothing, Nothing) : Pump(200)
            Dim c As NTSXXNEWC = Trova(Of NTSXXNEWC)(m)
            c.edMessaggio.Text = If(bInterno, "Interno", "Pubblico")
            c.ckRiservato.Checked = bInterno
            c.cmdConferma_Click(Nothing, Nothing) : Pump()
        Next
        Assert.Equal({"1N", "2S"}, Query("SELECT spc_riga || spc_riservato FROM supostco ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal(2, m.arCommenti.Count)
        ' The latest comment is deleted; the card drops it from arComments.
        DirectCast(m.arCommenti(m.arCommenti.Count - 1), NTSXXCOMM).cmdDelete_Click(Nothing, Nothing) : Pump()
        Assert.Equal(1L, Scalare("SELECT count(*) FROM supostco"))
        Assert.Equal(1, m.arCommenti.Count)
        ' Deleting the post also deletes its remaining comment and removes the card from the wall.
        m.cmdDelete_Click(Nothing, Nothing) : Pump()
        Assert.Equal(0L, Scalare("SELECT count(*) FROM supostt"))
        Assert.Equal(0L, Scalare("SELECT count(*) FROM supostco"))
        Assert.Empty(Carte(frm))
    End Sub

    ''' <summary>On an existing post, permissions change (FRMXXPERM), a user is added, a missing file is
    ''' reported on Apri, the file is removed; every change moves spt_ultagg.</summary>
    <Fact>
    Public Sub ExistingPostChanges()
        Post(1, "admin", "Da modificare", 10)
        ' The file row points to X1/manca.txt, which is not yet on disk.
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, spd_path, spd_idfile) VALUES (1, 1, 'F', 'manca.txt', 'X1')")
        Dim m As NTSXXMESS = Carte(Apri("FRMXXVIMP")).Single
        Dim Ultagg As Func(Of Date) = Function() CDate(Scalare("SELECT spt_ultagg FROM supostt"))
        Dim dt As Date = Ultagg()
        ' The handler edits the table passed in ctlPar1 directly, before confirming.
        Modali("FRMXXPERM") = Function(f)
                                  Dim p As FRMXXPERM = DirectCast(f, FRMXXPERM)
                                  CType(p.oCallParams.ctlPar1, DataTable).Rows(0)("spt_cancomm") = "N"
                                  p.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        m.cmdPermessi_Click(Nothing, Nothing) : Pump()
        Assert.Equal("N", CStr(Scalare("SELECT spt_cancomm FROM supostt")))
        ' The post was written 10 minutes ago, so any change that sets spt_ultagg to now moves it
        ' forward.
        Assert.True(Ultagg() > dt) : dt = Ultagg()
        Assert.True(m.AggiungiUtente("LUCA.BIANCHI")) : Pump()
        ' LUCA.BIANCHI is relation 3.
        Assert.Equal(3, CInt(Scalare("SELECT spar_relid FROM supostar")))
        Assert.True(Ultagg() > dt) : dt = Ultagg()
        Dim oFile As NTSXXFILE = Trova(Of NTSXXFILE)(m)
        ' Opening a file missing from disk must report its name in a message.
        oFile.tlbApri_ItemClick(Nothing, Nothing)
        Assert.Contains("manca.txt", String.Join("|", Messaggi))
        Messaggi.Clear()
        ' "Salva in locale" copies the stored file where the save dialog says.
        Dim strStored As String = IO.Path.Combine(New CLE__MENU().getSocialFilesDir(), "X1", "manca.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strStored))
        IO.File.WriteAllText(strStored, "contenuto")
        Dim strCopia As String = IO.Path.Combine(IO.Path.GetTempPath(), "copia_" & Guid.NewGuid.ToString("N") & ".txt")
        ' The hook fills in the save dialog's file name; it is cleared right after so later
        ' dialogs are unaffected.
        FRM__CHIL.FileDialogHook = Function(d)
                                       d.FileName = strCopia
                                       Return DialogResult.OK
                                   End Function
        oFile.tlbSalva_ItemClick(Nothing, Nothing)
        FRM__CHIL.FileDialogHook = Nothing
        Assert.Equal("contenuto", IO.File.ReadAllText(strCopia))
        IO.File.Delete(strCopia)
        ' Removing the file tile deletes its supostd row and moves spt_ultagg again.
        oFile.tlbRimuovi_ItemClick(Nothing, Nothing) : Pump()
        Assert.Equal(0L, Scalare("SELECT count(*) FROM supostd"))
        Assert.True(Ultagg() > dt)
        NessunErrore()
    End Sub

    ''' <summary>Rule: a post with recipients is seen by its author and its recipients (relation or list) only; reserved comments only by internal users.</summary>
    <Fact>
    Public Sub ReservedPostsAndCommentsVisibility()
        Post(1, "admin", "Pubblico")
        Post(2, "admin", "A Mario")
        Post(3, "admin", "Ai clienti")
        Query("INSERT INTO supostar VALUES (2, 1)")
        ' Post 3 goes to list 2 through supostal. ANNA.VERDI sees it through that list.
        Query("INSERT INTO supostal VALUES (3, 2)")
        Commento(1, 1, "admin", "Solo interni", "S")
        Assert.Equal({1, 2, 3}, Notizie(Utente("admin")))
        ' MARIO.ROSSI sees the public post and the one addressed to him; ANNA.VERDI sees the
        ' public one and the list post; LUCA.BIANCHI sees only the public one.
        Assert.Equal({1, 2}, Notizie(Utente("MARIO.ROSSI")))
        Assert.Equal({1, 3}, Notizie(Utente("ANNA.VERDI")))
        Assert.Equal({1}, Notizie(Utente("LUCA.BIANCHI")))
        Dim dtt As DataTable = Nothing
        Utente("ANNA.VERDI").SocialGetNotizie(5, Nothing, dtt)
        ' The reserved comment is hidden from ANNA.VERDI but shown to MARIO.ROSSI, as the rule for
        ' internal users requires.
        Assert.Equal("", CStr(dtt.Select("spt_postid = 1")(0)("spc_testo")))
        Utente("MARIO.ROSSI").SocialGetNotizie(5, Nothing, dtt)
        Assert.Equal("Solo interni", CStr(dtt.Select("spt_postid = 1")(0)("spc_testo")))
        ' the post view refuses a post the operator may not see
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", "LUCA.BIANCHI")
        ' LUCA.BIANCHI may not see post 2, so the post view must refuse it with a message.
        Apri("FRMXXCOMS", "dPar1=2")
        Assert.Contains("non esiste o non è visibile", String.Join("|", Messaggi))
    End Sub

    ''' <summary>Rule: a card redraws its comments only when spt_ultagg has moved.</summary>
    <Fact>
    Public Sub CardRedrawsOnlyWhenUltaggMoves()
        Post(1, "MARIO.ROSSI", "Osservato", 10)
        Dim m As NTSXXMESS = Carte(Apri("FRMXXVIMP")).Single
        Assert.Equal(0, m.arCommenti.Count)
        ' The comment is inserted without touching spt_ultagg.
        Commento(1, 1, "LUCA.BIANCHI", "Di nascosto")
        ' AggiornaPost compares spt_ultagg, so this refresh must leave the card unchanged.
        m.AggiornaPost() : Pump()
        Assert.Equal(0, m.arCommenti.Count)
        Query("UPDATE supostt SET spt_ultagg = now()")
        m.AggiornaPost() : Pump()
        Assert.Equal(1, m.arCommenti.Count)
        NessunErrore()
    End Sub

    ''' <summary>Rule: a post is deleted by its author or group 0 only; a comment by its author, group 0, or anyone on an internal user's post.</summary>
    <Fact>
    Public Sub DeleteRights()
        Post(1, "ANNA.VERDI", "Di Anna")
        Post(2, "LUCA.BIANCHI", "Di Luca")
        Commento(1, 1, "LUCA.BIANCHI", "Commento di Luca su Anna")
        Commento(2, 1, "ANNA.VERDI", "Commento di Anna su Luca")
        ' Each call sets the operator and initialises a fresh CLEXXSOCI, so each deletion is
        ' checked with that operator's rights.
        Dim Entita As Func(Of String, CLEXXSOCI) = Function(s)
                                                       Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", s)
                                                       Dim c As New CLEXXSOCI
                                                       c.Init(New CLE__APP, Nothing, Nothing, "Social")
                                                       Return c
                                                   End Function
        Dim strDir As String = New CLE__MENU().getSocialFilesDir()
        Assert.False(Entita("MARIO.ROSSI").CancellaPost(1, strDir))
        ' MARIO.ROSSI may not delete LUCA.BIANCHI's comment on ANNA.VERDI's post.
        Assert.False(Entita("MARIO.ROSSI").CancellaCommento(1, 1))
        ' MARIO.ROSSI may delete ANNA.VERDI's comment on LUCA.BIANCHI's post, by the rule for an
        ' internal author's post.
        Assert.True(Entita("MARIO.ROSSI").CancellaCommento(2, 1))
        Assert.True(Entita("LUCA.BIANCHI").CancellaCommento(1, 1))
        Assert.True(Entita("ANNA.VERDI").CancellaPost(1, strDir))
        ' admin, in group 0, may delete someone else's post, and its comment goes with it.
        Assert.True(Entita("admin").CancellaPost(2, strDir))
        Assert.Equal(0L, Scalare("SELECT count(*) FROM supostt"))
        Assert.Equal(0L, Scalare("SELECT count(*) FROM supostco"))
    End Sub

    ''' <summary>Rule: the FILTRI criteria of the wall.</summary>
    <Fact>
    Public Sub FiltriCriteria()
        ' Post 1 is 40 days old; the date filters below depend on that.
        Post(1, "MARIO.ROSSI", "Consegna urgente", 60 * 24 * 40)
        Post(2, "LUCA.BIANCHI", "{\rtf1 Riunione}", 5)
        Post(3, "LUCA.BIANCHI", "Listino", 1)
        Commento(2, 1, "MARIO.ROSSI", "Ci sono, URGENTE")
        ' Post 3 has a file. Post 2 links account 10010001 in PROVA. Post 1 links the same account
        ' in company SECONDA.
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, codditt, spd_path, spd_conto) VALUES (3, 1, 'F', '', 'listino.pdf', 0), (2, 1, 'C', 'PROVA', '', 10010001), (1, 1, 'C', 'SECONDA', '', 10010001)")
        Dim o As CLE__MENU = Utente("admin")
        Assert.Equal({1, 2, 3}, Notizie(o, Filtro()))
        ' An empty commenter adds no condition.
        Assert.Equal({2, 3}, Notizie(o, Filtro("xx_creato", "LUCA.BIANCHI", "xx_commentato", "")))
        ' With different names both must hold: written by LUCA.BIANCHI and commented by
        ' MARIO.ROSSI, which leaves only post 2.
        Assert.Equal({2}, Notizie(o, Filtro("xx_creato", "LUCA.BIANCHI", "xx_commentato", "MARIO.ROSSI")))
        ' With the same name a post matches if that user wrote it or commented on it, giving 1 and
        ' 2.
        Assert.Equal({1, 2}, Notizie(o, Filtro("xx_creato", "MARIO.ROSSI", "xx_commentato", "MARIO.ROSSI")))
        Assert.Equal({2, 3}, Notizie(o, Filtro("xx_datada", Today.AddDays(-1))))
        Assert.Equal({1}, Notizie(o, Filtro("xx_dataa", Today.AddDays(-30))))
        ' The text search ignores case and also searches comments: post 2 matches through its
        ' comment "URGENTE".
        Assert.Equal({1, 2}, Notizie(o, Filtro("xx_testo", "urgente")))
        ' Type "1" filters file attachments by name, ignoring case.
        Assert.Equal({3}, Notizie(o, Filtro("xx_allegati", "1", "xx_nomefile", "LISTINO")))
        Assert.Equal(New Integer() {}, Notizie(o, Filtro("xx_allegati", "1", "xx_nomefile", "altro")))
        ' Type "3" with account 10010001 keeps only post 2, because post 1's link belongs to
        ' company SECONDA.
        Assert.Equal({2}, Notizie(o, Filtro("xx_allegati", "3", "xx_clie", 10010001)))
        NessunErrore()
    End Sub
End Class
