Imports SytaVan

''' <summary>ERP links, pickers and social-user administration, on the sample rows: document A 2026/1
''' (Cliente Alfa, 1220), order R 2026/7, offer 12 rev. 1 (Cliente Beta, lead 1), WSS question 100.</summary>
Public Class ErpTests
    Inherits Prova

    ''' <summary>
    ''' Returns only the row count, so callers can assert how many rows match, for instance 0 after
    ''' a deletion, without reading any values.
    ''' </summary>
    Private Shared Function Conta(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
        Return Query(strSql, aParams).Rows.Count
    End Function

    ''' <summary>A post of admin to link records to.</summary>
    Private Shared Sub Post(ByVal lId As Integer)
        ' Creates post lId by admin in company PROVA; the link tests open or edit this id and then
        ' read its links back from supostd by the same spt_postid.
        Query("INSERT INTO supostt (spt_postid, codditt, spt_opnome, spt_testo, spt_ultagg) VALUES (@p0, 'PROVA', 'admin', 'post', now())", lId)
    End Sub

    ''' <summary>The zoom strZoom answers with the row whose strChiave is oValore.</summary>
    Private Sub Zoom(ByVal strZoom As String, ByVal strChiave As String, ByVal oValore As Object)
        ' Registers a handler in Modali under the zoom's name, so the next time the code under
        ' test shows that zoom the handler runs instead of a user. It picks the row, sets
        ' RigaScelta and returns OK. Register it before the click that opens the zoom.
        Modali(strZoom) = Function(f)
                              Dim z As FRM__ZOOM = DirectCast(f, FRM__ZOOM)
                              ' The row's value is trimmed but oValore is not. First throws when
                              ' no row matches, so a wrong key fails the test. Example: an_conto
                              ' 20010001 matches the row whose an_conto reads "20010001".
                              z.RigaScelta = z.Righe.Rows.Cast(Of DataRow).First(Function(r) NTSCStr(r(strChiave)).Trim = NTSCStr(oValore))
                              Return DialogResult.OK
                          End Function
    End Sub

    ''' <summary>FRMXXSELD: a record that does not exist first (refused, the picker stays open), then the one asked.</summary>
    Private Sub Seld(ByVal strTipo As String, ByVal strNum As String, Optional ByVal strRev As String = "")
        ' The handler first asks for number 999 and expects the picker to refuse it and stay open.
        ' It then types the real number and confirms, so one pass covers both the refusal and the
        ' successful pick.
        Modali("FRMXXSELD") = Function(f)
                                  Dim s As FRMXXSELD = DirectCast(f, FRMXXSELD)
                                  ' The revision box must be visible only when a revision is
                                  ' passed, which is the offer case ("!"). For documents and
                                  ' orders it must stay hidden.
                                  Assert.Equal(strRev <> "", s.edRevisione.Visible)
                                  s.cbTipo.SelectedValue = strTipo : s.edAnno.Text = "2026" : s.edSerie.Text = ""
                                  ' When no revision is given, "0" is typed, so the field is never
                                  ' left empty during the refused attempt.
                                  s.edNumero.Text = "999" : s.edRevisione.Text = If(strRev = "", "0", strRev)
                                  ' The message count is taken before confirming, so the
                                  ' assertions below count exactly the one message that the
                                  ' refusal adds.
                                  Dim n As Integer = Messaggi.Count
                                  s.cmdConferma.PerformClick() : Pump(100)
                                  ' bOk false and a form that is not disposed show the picker
                                  ' refused the record and stayed open for another try.
                                  Assert.False(s.bOk)
                                  Assert.False(s.IsDisposed)
                                  Assert.Equal(n + 1, Messaggi.Count)
                                  ' Removes only the expected refusal message, so later checks on
                                  ' Messaggi see nothing from this deliberate error.
                                  Messaggi.RemoveAt(n)
                                  s.edNumero.Text = strNum
                                  ' No Pump follows: the handler returns OK at once and the
                                  ' caller's own Pump processes the confirmation.
                                  s.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
    End Sub

    ''' <summary>
    ''' Builds one string per link of the post, in spd_riga order:
    ''' tipo:tipork:anno:numdoc:vers:conto:codart:int1, with nulls turned into '' or 0. Example:
    ''' document A 2026/1 gives "D:A:2026:1:0:0::0" and a WSS question 100 gives "S::0:0:0:0::100".
    ''' </summary>
    Private Shared Function Links(ByVal lPost As Integer) As String()
        Return Query("SELECT spd_tipo || ':' || coalesce(spd_tipork, '') || ':' || coalesce(spd_anno, 0) || ':' || coalesce(spd_numdoc, 0) || ':' || coalesce(spd_vers, 0) || ':' ||" &
                     " coalesce(spd_conto, 0) || ':' || coalesce(spd_codart, '') || ':' || coalesce(spd_int1, 0) FROM supostd WHERE spd_postid = @p0 ORDER BY spd_riga", lPost).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray
    End Function

    ''' <summary>From FRMXXCOMS (grids): account and article from the zooms, document, order and offer from FRMXXSELD
    ''' (which refuses a record that does not exist), a WSS question; each link's tile caption.</summary>
    <Fact>
    Public Sub LinksRecordsFromTheCommentForm()
        ' SYTAVAN_BIS = "1" selects the grid layout, in which FRMXXCOMS carries the attach toolbar
        ' used here.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        ' Without this variable the WSS button is expected to be hidden; it is checked as visible
        ' further down.
        Environment.SetEnvironmentVariable("SYTAVAN_AbilitaAllegatoWSS", "1")
        Try
            ' The post must exist before FRMXXCOMS opens on it with dPar1=1.
            Post(1)
            Dim f As FRMXXCOMS = DirectCast(Apri("FRMXXCOMS", "dPar1=1"), FRMXXCOMS)
            ' Each picker handler is registered just before the toolbar click that shows it. The
            ' clicks append links in this order: account, article, document, order, offer,
            ' question. That order is what the expected Links array lists.
            Zoom("ZOOMANAGRAC", "an_conto", 20010001) : f.tlbClienti.PerformClick() : Pump(100)
            Zoom("ZOOMARTICO", "ar_codart", "ART002") : f.tlbArticoli.PerformClick() : Pump(100)
            Seld("A", "1") : f.tlbDocumenti.PerformClick() : Pump(100)
            Seld("R", "7") : f.tlbOrdini.PerformClick() : Pump(100)
            ' An offer is type "!" with number 12 and revision 1. It is stored as a G link with
            ' vers 1.
            Seld("!", "12", "1") : f.tlbOfferte.PerformClick() : Pump(100)
            ' Any input prompt now answers "100", which plays the role of the WSS question number
            ' the user would type.
            CLE__APP.InputHook = Function(p, d) "100"
            ' The attachments menu is shown first, so that the WSS item's visibility reflects the
            ' enabled setting before it is checked and clicked.
            f.NTSShowContextMenuFile(f.tlbAllegati)
            Assert.True(f.tlbWss.Visible)
            f.tlbWss.PerformClick() : Pump(100)
            ' The account link is C with spd_conto, the article is A with spd_codart, the document
            ' is D and the order is O with their tipork/year/number, and the question is S with
            ' spd_int1 100.
            Assert.Equal({"C::0:0:0:20010001::0", "A::0:0:0:0:ART002:0", "D:A:2026:1:0:0::0", "O:R:2026:7:0:0::0", "G:!:2026:12:1:0::0", "S::0:0:0:0::100"}, Links(1))
            ' Each row of dttFile holds one tile's caption in xx_file, in the same order as the
            ' links.
            Dim aTile As String() = f.dttFile.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("xx_file"))).ToArray
            Assert.Equal(6, aTile.Length)
            ' The caption shows the account's name from the sample data, not its code.
            Assert.Contains("Fornitore Gamma", aTile(0))
            Assert.Contains("ART002", aTile(1))
            ' The document tile carries the customer and the total 1220, formatted with a dot for
            ' thousands and a comma for decimals.
            Assert.Contains("Cliente Alfa", aTile(2)) : Assert.Contains("1.220,00", aTile(2))
            Assert.Contains("7", aTile(3))
            Assert.Contains("12", aTile(4))
            Assert.Contains("100", aTile(5))
            NessunErrore()
        Finally
            ' Clears the WSS switch and the input hook even when an assertion fails, so later
            ' tests in the same process do not inherit them.
            Environment.SetEnvironmentVariable("SYTAVAN_AbilitaAllegatoWSS", Nothing)
            CLE__APP.InputHook = Nothing
        End Try
    End Sub

    ''' <summary>From the composer (cards): a document from FRMXXSELD, an account from the zoom and, with AbilitaAllegatoWSS,
    ''' a WSS question become the new post's links; the post card's Allegati menu links an account and a document to it.</summary>
    <Fact>
    Public Sub LinksRecordsFromTheComposer()
        Environment.SetEnvironmentVariable("SYTAVAN_AbilitaAllegatoWSS", "1")
        Try
            ' ceNewt is the composer inside FRMXXNEWP; all attach buttons and the text box used
            ' below belong to it.
            Dim n As NTSXXNEWT = DirectCast(Apri("FRMXXNEWP"), FRMXXNEWP).ceNewt
            ' The attach button is pressed before its items are used, as is done on the post card
            ' later in this test.
            n.cmdAggDocu.PerformClick() : Pump(100)
            Seld("A", "1") : n.tlbDocumenti.PerformClick() : Pump(100)
            ' The longer pump gives the new tile time to load its caption before the tiles are
            ' read.
            Zoom("ZOOMANAGRAC", "an_conto", 10010002) : n.tlbClienti.PerformClick() : Pump(300)
            Assert.True(n.tlbWss.Visible)
            CLE__APP.InputHook = Function(p, d) "100"
            ' The WSS button needs the input hook to already answer "100" when it is clicked.
            n.tlbWss.PerformClick() : Pump(300)
            ' Tiles are NTSXXGEST controls, and their two label lines form the caption. They
            ' appear in the order added: document (Cliente Alfa), account 10010002 (Cliente Beta),
            ' question 100.
            Dim aTile As String() = TrovaTutti(Of NTSXXGEST)(n).Select(Function(g) g.lbLinea1.Text & " " & g.lbLinea2.Text).ToArray
            Assert.Equal(3, aTile.Length)
            Assert.Contains("Cliente Alfa", aTile(0)) : Assert.Contains("Cliente Beta", aTile(1)) : Assert.Contains("100", aTile(2))
            n.edMessaggio.Text = "Con allegati"
            n.cmdConferma.PerformClick() : Pump(300)
            ' The newest post has the highest id, so max(spt_postid) is the post just published.
            Dim lPost As Integer = CInt(Query("SELECT max(spt_postid) FROM supostt").Rows(0)(0))
            ' Publishing writes the composer's links in the order they were added.
            Assert.Equal({"D:A:2026:1:0:0::0", "C::0:0:0:10010002::0", "S::0:0:0:0::100"}, Links(lPost))

            ' The post card loads the post's three existing links into arFile before more are
            ' added.
            Dim m As NTSXXMESS = Trova(Of NTSXXMESS)(Apri("NTSXXMESS", "dPar1=" & lPost))
            Assert.Equal(3, m.arFile.Count)
            m.cmdAggDocu.PerformClick() : Pump(100)
            Zoom("ZOOMANAGRAC", "an_conto", 20010001) : m.tlbClienti.PerformClick() : Pump(100)
            ' Links added from the card go after the existing ones: account 20010001 becomes row 4
            ' and document B 2026/5 becomes row 5.
            Seld("B", "5") : m.tlbDocumenti.PerformClick() : Pump(300)
            Assert.Equal({"D:A:2026:1:0:0::0", "C::0:0:0:10010002::0", "S::0:0:0:0::100", "C::0:0:0:20010001::0", "D:B:2026:5:0:0::0"}, Links(lPost))
            ' The card's own list grows with the stored links, from 3 to 5.
            Assert.Equal(5, m.arFile.Count)
            NessunErrore()
        Finally
            ' Clears the WSS switch and the input hook whatever the outcome.
            Environment.SetEnvironmentVariable("SYTAVAN_AbilitaAllegatoWSS", Nothing)
            CLE__APP.InputHook = Nothing
        End Try
    End Sub

    ''' <summary>A linked record opens its host form with the "APRI;..." command the tile builds; a web link, also in
    ''' the grid layout, opens its address. The card's labels keep the number and the total.</summary>
    <Fact>
    Public Sub OpensLinkedRecordsInTheHost()
        ' Each array holds the tile's parameters, then the form the host should open, then the
        ' expected command. Numbers are padded to nine digits, so 7 becomes 000000007. The series
        ' stays a single space. The offer command has no tipork and ends with the revision.
        For Each k As String() In {New String() {"strPar1=D", "strPar3=A", "dPar1=2026", "strPar4= ", "dPar2=1", "FRMVEBOLL", "APRI;A;2026; ;000000001"},
                                   New String() {"strPar1=O", "strPar3=R", "dPar1=2026", "strPar4= ", "dPar2=7", "FRMORGSOR", "APRI;R;2026; ;000000007"},
                                   New String() {"strPar1=G", "strPar3=!", "dPar1=2026", "strPar4= ", "dPar2=12", "dPar3=1", "CLSCRGSOF", "APRI;2026; ;000000012;000000001"},
                                   New String() {"strPar1=C", "dPar1=10010001", "FRM__CLIE", "APRI;C;10010001"},
                                   New String() {"strPar1=A", "strPar3=ART001", "FRMMGARTI", "APRI;ART001"}}
            ' The tile opens with company PROVA plus every element except the last two, which are
            ' the expectations.
            Dim aPar As String() = {"NTSXXGEST", "strPar2=PROVA"}.Concat(k.Take(k.Length - 2)).ToArray
            Dim g As NTSXXGEST = Trova(Of NTSXXGEST)(Apri(aPar))
            If k(0) = "strPar1=D" Then Assert.Equal({"Fatt. Imm. emessa n°1", "Cliente Alfa S. Tot: 1.220,00"}, {g.lbLinea1.Text, g.lbLinea2.Text})
            ' A right-button mouse-down opens the tile's menu, whose Apri item is clicked next.
            g.NTSXXGEST_MouseDown(g, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)) : Pump(100)
            g.tlbApri.PerformClick() : Pump(100)
            ' The host form records the command it received in strCommand and shows it in its
            ' text. Both are compared with the expected command.
            Dim h As FRM__HOST = DirectCast(Aperta(k(k.Length - 2)), FRM__HOST)
            Assert.Equal(k(k.Length - 1), h.strCommand)
            Assert.Contains("Comando: " & k(k.Length - 1), h.Testo)
            ' Closing it means the next case's Aperta finds the form opened by that case and not a
            ' leftover one.
            h.Close()
        Next
        ' The web-link case runs in the grid layout.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Dim strAperto As String = ""
        ' The hook records the path handed to the process launcher, so the test can read which
        ' address was opened.
        FRM__CHIL.ProcessHook = Sub(strFile, strArg) strAperto = strFile
        Dim w As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=W", "strPar2=http://localhost/pagina"))
        w.NTSXXGEST_MouseDown(w, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)) : Pump(100)
        w.tlbApri.PerformClick() : Pump(100)
        Assert.Equal("http://localhost/pagina", strAperto)
        NessunErrore()
    End Sub

    ''' <summary>Nuovo from a customer with a lead and from a lead tile opens the host forms with the code's parameters;
    ''' a customer without a lead has no offer, activity or history.</summary>
    <Fact>
    Public Sub NewFromCustomerAndLeadTiles()
        ' Customer 10010002 has lead 1, so its menu offers every Nuovo item.
        Dim g As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=C", "strPar2=PROVA", "dPar1=10010002"))
        g.NTSXXGEST_MouseDown(g, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)) : Pump(100)
        Assert.True(g.tlbNuovo.Visible AndAlso g.tlbOrdine.Visible AndAlso g.tlbDocu.Visible AndAlso g.tlbOfferta.Visible AndAlso g.tlbAttivita.Visible AndAlso g.tlbCronologia.Visible)
        ' All five clicks are made before a single pump; each opens its own host form, and each
        ' form is checked by name below.
        g.tlbOrdine.PerformClick() : g.tlbDocu.PerformClick() : g.tlbOfferta.PerformClick() : g.tlbAttivita.PerformClick() : g.tlbCronologia.PerformClick() : Pump(100)
        ' Order and document forms receive the customer's account in dPar1.
        Assert.Equal(10010002.0, CType(DirectCast(Aperta("FRMORGSOR"), FRM__HOST).oParam, CLE__CLDP).dPar1)
        Assert.Equal(10010002.0, CType(DirectCast(Aperta("FRMVEBOLL"), FRM__HOST).oParam, CLE__CLDP).dPar1)
        ' The offer form and, further down, the history form receive the lead number 1, not the
        ' account.
        Assert.Equal(1.0, CType(DirectCast(Aperta("FRMCRGSOF"), FRM__HOST).oParam, CLE__CLDP).dPar1)
        ' The activity form receives a positional string: a zero field, the lead as 000000001,
        ' another zero field, today's date as ddMMyyyy, then 0000.
        Assert.Equal("000000000;000000001;000000000;" & Now.ToString("ddMMyyyy") & ";0000;", CType(DirectCast(Aperta("FRMCRCRAC"), FRM__HOST).oParam, CLE__CLDP).strParam)
        Assert.Equal(1.0, CType(DirectCast(Aperta("FRMCRCRON"), FRM__HOST).oParam, CLE__CLDP).dPar1)

        ' Customer 10010001 has no lead: the order item stays, but offer, activity and history are
        ' hidden.
        Dim a As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=C", "strPar2=PROVA", "dPar1=10010001"))
        a.NTSXXGEST_MouseDown(a, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)) : Pump(100)
        Assert.True(a.tlbOrdine.Visible)
        Assert.False(a.tlbOfferta.Visible OrElse a.tlbAttivita.Visible OrElse a.tlbCronologia.Visible)

        ' A lead tile has no order or document items, because those need an account.
        Dim l As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=L", "strPar2=PROVA", "dPar1=1"))
        l.NTSXXGEST_MouseDown(l, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)) : Pump(100)
        Assert.False(l.tlbOrdine.Visible OrElse l.tlbDocu.Visible)
        ' Closes the offer form opened from the customer, so Aperta returns the one opened from
        ' the lead tile.
        Aperta("FRMCRGSOF").Close()
        l.tlbOfferta.PerformClick() : Pump(100)
        Assert.Equal(1.0, CType(DirectCast(Aperta("FRMCRGSOF"), FRM__HOST).oParam, CLE__CLDP).dPar1)
        NessunErrore()
    End Sub

    ''' <summary>FRMXXNEWP from an ERP document: the account's social people are recipients, the document is linked.</summary>
    <Fact>
    Public Sub NewPostPrefilledFromADocument()
        ' One row shaped like an ERP document (account, tipork, year, series, number), all as
        ' strings; FRMXXNEWP receives it in ctlPar1.
        Dim dtt As New DataTable
        For Each c As String In {"conto", "tipork", "anno", "serie", "numero"}
            dtt.Columns.Add(c)
        Next
        dtt.Rows.Add("10010001", "A", "2026", " ", "1")
        Dim oMenu As New CLE__MENU
        ' RunChild opens the composer as the host would; the long pump lets it read the document
        ' and its account's people.
        Dim f As FRMXXNEWP = DirectCast(oMenu.RunChild("SytaVan", "FRMXXNEWP", "", "PROVA", "", "BNXXSOCI", New CLE__CLDP With {.ctlPar1 = dtt.Rows(0)}, "", False, True), FRMXXNEWP)
        Pump(800)
        Dim n As NTSXXNEWT = f.ceNewt
        Dim aTile As String() = TrovaTutti(Of NTSXXGEST)(n).Select(Function(g) g.lbLinea1.Text & " " & g.lbLinea2.Text).ToArray
        ' The document is the only prefilled link, so exactly one tile appears.
        Assert.Single(aTile)
        Assert.Contains("Fatt. Imm. emessa", aTile(0)) : Assert.Contains("Cliente Alfa", aTile(0))
        n.edMessaggio.Text = "Documento per Anna"
        n.cmdConferma.PerformClick() : Pump(300)
        Dim lPost As Integer = CInt(Query("SELECT max(spt_postid) FROM supostt").Rows(0)(0))
        Assert.Equal({"D:A:2026:1:0:0::0"}, Links(lPost))
        ' Recipients are stored as relation ids in supostar; joining surelaz turns them back into
        ' the operator ANNA.VERDI, the account's social person.
        Assert.Equal({"ANNA.VERDI"}, Query("SELECT r.sur_opnome2 FROM supostar a JOIN surelaz r ON r.sur_relid = a.spar_relid WHERE a.spar_postid = @p0", lPost).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        NessunErrore()

        ' MARIO.ROSSI has no relation with ANNA.VERDI: she is no recipient, and automatic sending (bPar1) cancels, telling so in bPar5.
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", "MARIO.ROSSI")
        ' The same document is opened again with MARIO.ROSSI as the operator.
        f = DirectCast(New CLE__MENU().RunChild("SytaVan", "FRMXXNEWP", "", "PROVA", "", "BNXXSOCI", New CLE__CLDP With {.ctlPar1 = dtt.Rows(0)}, "", False, True), FRMXXNEWP)
        Pump(800)
        f.ceNewt.edMessaggio.Text = "Documento"
        f.ceNewt.cmdConferma.PerformClick() : Pump(300)
        ' The manual post, id lPost + 1, gets no recipient rows, because MARIO.ROSSI has no
        ' relation with the account's person.
        Assert.Equal(0, Query("SELECT 1 FROM supostar WHERE spar_postid = @p0", lPost + 1).Rows.Count)
        ' bPar1 asks the composer to publish at once; bPar5 is how it reports that it did not.
        Dim oParam As New CLE__CLDP With {.ctlPar1 = dtt.Rows(0), .bPar1 = True}
        Call New CLE__MENU().RunChild("SytaVan", "FRMXXNEWP", "", "PROVA", "", "BNXXSOCI", oParam, "", False, True)
        Pump(800)
        Assert.True(oParam.bPar5)
        ' The maximum id is still lPost + 1, so the automatic send stored no post.
        Assert.Equal(lPost + 1, CInt(Query("SELECT max(spt_postid) FROM supostt").Rows(0)(0)))
        Assert.Equal("", String.Join(" | ", Messaggi)) ' (the cards' loading threads, stopped by the cancel, are logged)
    End Sub

    ''' <summary>F5 in the filter: documents through the zoom, orders through FRMXXSEOR, offers through FRMXXSEOF.</summary>
    <Fact>
    Public Sub FilterPickersFillTheDocumentFields()
        ' f is set inside the handler so that after Apri returns the test can prove the handler
        ' ran.
        Dim f As FRMXXFILT = Nothing
        ' The whole check runs inside the modal handler, because the filter form is shown modally;
        ' returning Cancel closes it without applying a filter.
        Modali("FRMXXFILT") = Function(x)
                                  f = DirectCast(x, FRMXXFILT)
                                  ' Each F5 chooses the attachment type, types the year and moves
                                  ' the focus to the number field, with a pump so the focus change
                                  ' is processed first. Then it sends F5 to the form.
                                  Dim fF5 = Sub(strTipo As String)
                                                f.cbXx_allegati.SelectedValue = strTipo
                                                f.edXx_anno.Text = "2026"
                                                f.edXx_num.Focus() : Pump(50)
                                                f.FRMXXFILT_Keydown(f, New KeyEventArgs(Keys.F5))
                                            End Sub
                                  ' For documents F5 opens ZOOMDOCUMENTI, answered with the row
                                  ' whose tm_numdoc is 1.
                                  Zoom("ZOOMDOCUMENTI", "tm_numdoc", 1)
                                  fF5("A")
                                  Assert.Equal({"2026", "1"}, {f.edXx_anno.Text, f.edXx_num.Text})
                                  ' Orders go through FRMXXSEOR, which answers number 7.
                                  Modali("FRMXXSEOR") = Function(s)
                                                            Dim o As FRMXXSEOR = DirectCast(s, FRMXXSEOR)
                                                            o.edNumero.Text = "7" : o.cmdConferma.PerformClick()
                                                            Return DialogResult.OK
                                                        End Function
                                  fF5("R")
                                  Assert.Equal({"2026", "7"}, {f.edXx_anno.Text, f.edXx_num.Text})
                                  ' The offer picker first refuses revision 0 with one message,
                                  ' which is then cleared. Revision 1 is accepted and also fills
                                  ' the version field.
                                  Modali("FRMXXSEOF") = Function(s)
                                                            Dim o As FRMXXSEOF = DirectCast(s, FRMXXSEOF)
                                                            o.edNumero.Text = "12" : o.edRevisione.Text = "0"
                                                            o.cmdConferma.PerformClick() : Pump(100)
                                                            Assert.Single(Messaggi) : Messaggi.Clear()
                                                            o.edRevisione.Text = "1" : o.cmdConferma.PerformClick()
                                                            Return DialogResult.OK
                                                        End Function
                                  fF5("!")
                                  Assert.Equal({"2026", "12", "1"}, {f.edXx_anno.Text, f.edXx_num.Text, f.edXx_vers.Text})
                                  Return DialogResult.Cancel
                              End Function
        ' Apri returns only after the modal handler has finished.
        Apri("FRMXXFILT")
        Assert.NotNull(f)
        NessunErrore()
    End Sub

    ''' <summary>An article tile with an image opens the preview under the tile without taking the focus;
    ''' an article whose image file is missing opens none; a file tile of an attached image shows its thumbnail and the preview.</summary>
    <Fact>
    Public Sub ArticleImagePreview()
        ' the tiles stand away from the screen's edges, which would move the preview
        Dim strDir As String = New CLE__MENU().getImagesDir
        ' An 800×400 image is saved in the images folder; the preview size asserted below follows
        ' from it.
        Using b As New Drawing.Bitmap(800, 400)
            b.Save(IO.Path.Combine(strDir, "art1.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        ' ART001 points to the saved image. ART002 points to a file that is never created.
        Query("UPDATE artico SET ar_gif2 = 'art1.png' WHERE ar_codart = 'ART001'")
        Query("UPDATE artico SET ar_gif2 = 'manca.png' WHERE ar_codart = 'ART002'")
        Dim g As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=A", "strPar2=PROVA", "strPar3=ART001"))
        ' The form is activated so the test can check afterwards that the preview did not take the
        ' activation.
        g.FindForm.Location = New Drawing.Point(400, 200) : g.FindForm.Activate() : Pump(100)
        g.NTSXXGEST_MouseHover(g, EventArgs.Empty) : Pump(200)
        Dim im As BNXXIMAG = g.frmImag
        Assert.True(im.Visible)
        Assert.Equal(FormBorderStyle.None, im.FormBorderStyle)
        ' The preview of the 800×400 image is 302 pixels wide.
        Assert.Equal(302, im.Width)
        ' The preview's top is the tile's bottom edge in screen coordinates, so it opens directly
        ' under the tile.
        Assert.Equal(g.PointToScreen(New Drawing.Point(0, g.Height)).Y, im.Top)
        Assert.NotEqual(im, Form.ActiveForm)

        Dim g2 As NTSXXGEST = Trova(Of NTSXXGEST)(Apri("NTSXXGEST", "strPar1=A", "strPar2=PROVA", "strPar3=ART002"))
        g2.NTSXXGEST_MouseHover(g2, EventArgs.Empty) : Pump(200)
        ' When the image file is missing, hovering leaves the preview hidden.
        Assert.False(g2.frmImag.Visible)

        ' a file tile of an attached image: a left click opens the preview centred under the tile
        Dim strSocial As String = New CLE__MENU().getSocialFilesDir() & "IMG1"
        IO.Directory.CreateDirectory(strSocial)
        IO.File.Copy(IO.Path.Combine(strDir, "art1.png"), IO.Path.Combine(strSocial, "foto.png"), True)
        Dim t As NTSXXFILE = Trova(Of NTSXXFILE)(Apri("NTSXXFILE", "strPar1=foto.png", "strPar2=IMG1"))
        t.FindForm.Location = New Drawing.Point(400, 200) : Pump(100)
        ' A file tile opens its preview with a left click, where an article tile opens it on
        ' hover.
        t.NTSXXFILE_MouseDown(t, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)) : Pump(200)
        Assert.True(t.frmImag.Visible)
        Assert.Equal(New Drawing.Size(302, 152), t.frmImag.Size)
        ' pt is the tile's bottom centre in screen coordinates.
        Dim pt As Drawing.Point = t.PointToScreen(New Drawing.Point(t.Width \ 2, t.Height))
        Assert.Equal(pt.Y, t.frmImag.Top)
        ' Left + 151, half of 302, is the preview's centre; the range of ±1 allows for rounding
        ' when halving.
        Assert.InRange(t.frmImag.Left + 151 - pt.X, -1, 1)
        Assert.NotNull(t.imgFile.Image)
        NessunErrore()
    End Sub

    ''' <summary>FRMXXNEWU generates NOME.COGNOME operators (cleaned, numbered when taken),
    ''' saves, restores and deletes rows of a customer's people.</summary>
    <Fact>
    Public Sub CreatesSocialUsersFromTheOrganisation()
        ' An existing operator PAOLO.GIALLI takes that name, so the person Gialli must later get a
        ' numbered name.
        Query("INSERT INTO operat (opnome, opdescont, opdescont2, opsutipo, opgruppo, opemail) VALUES ('PAOLO.GIALLI', 'Altro', 'Paolo', '', 1, '')")
        Dim f As FRMXXNEWU = DirectCast(Apri("FRMXXNEWU"), FRMXXNEWU)
        Assert.True(f.opInterno.Checked)
        Dim t As DataTable = f.dsOrga.Tables("NOSOCIAL")
        ' NOSOCIAL lists the organisation's people who have no social user yet; for the internal
        ' organisation that is only Neri.
        Assert.Equal({"Neri"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("og_descont"))))
        Assert.Equal(2, f.dsOrga.Tables("SOCIAL").Rows.Count)
        ' xx_sel "S" ticks the row for generation.
        t.Rows(0)("xx_sel") = "S"
        f.tlbGenera.PerformClick() : Pump(100)
        Assert.StartsWith("Sono stati selezionati 1 utenti", Messaggi.Last) : Messaggi.Clear()
        ' An internal generation creates the operator with opsutipo "I".
        Assert.Equal("I", Query("SELECT opsutipo FROM operat WHERE opnome = 'GIULIA.NERI'").Rows(0)(0))
        ' The new user moves to SOCIAL.
        Assert.Equal(3, f.dsOrga.Tables("SOCIAL").Rows.Count)

        f.opEsterno.Checked = True
        f.edConto.Text = "10010001"
        ' Calling the handler directly loads the customer's name and its people without leaving
        ' the field.
        f.edConto_ValidatedAndChanged(f.edConto, EventArgs.Empty) : Pump(100)
        Assert.Equal("Cliente Alfa S.r.l.", f.lbDesConto.Text)
        t = f.dsOrga.Tables("NOSOCIAL")
        Assert.Equal({"Gialli"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("og_descont"))))
        ' These rows test name cleaning: an apostrophe and a space, a long surname, and a row with
        ' only a surname that is deleted later.
        Dim r1 As DataRow = t.NewRow : r1("og_descont") = "D'Amico" : r1("og_descont2") = "Gian Piero" : t.Rows.Add(r1)
        Dim r2 As DataRow = t.NewRow : r2("og_descont") = "Lunghissimocognome" : r2("og_descont2") = "Bartolomeo" : t.Rows.Add(r2)
        Dim r3 As DataRow = t.NewRow : r3("og_descont") = "Da Cancellare" : t.Rows.Add(r3)
        f.tlbRecordSalva.PerformClick() : Pump(100)
        ' Saving writes the new rows to organig after the existing person, in the order added.
        Assert.Equal({"Gialli", "D'Amico", "Lunghissimocognome", "Da Cancellare"}, Query("SELECT og_descont FROM organig WHERE og_conto = 10010001 AND og_progr > 1 ORDER BY og_progr").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        t.Rows(0)("og_email") = "cambiata@x"
        f.dcNoSocial.Position = 0
        ' Ripristina reloads the current row, position 0, from the database, undoing the unsaved
        ' email change.
        f.tlbRecordRipristina.PerformClick() : Pump(100)
        Assert.Equal("paolo.gialli@localhost", t.Rows(0)("og_email"))
        ' Position 3 is "Da Cancellare", the fourth row.
        f.dcNoSocial.Position = 3
        f.tlbRecordCancella.PerformClick() : Pump(100)
        Assert.Equal(0, Conta("SELECT 1 FROM organig WHERE og_descont = 'Da Cancellare'"))

        ' a row that cannot be saved stops the generation before anything is asked or created
        Messaggi.Clear()
        ' A row with neither surname nor name must stop the generation with a single message,
        ' before any user is created.
        Dim rVuota As DataRow = t.NewRow : t.Rows.Add(rVuota)
        For Each r As DataRow In t.Rows
            r("xx_sel") = "S"
        Next
        f.tlbGenera.PerformClick() : Pump(100)
        Assert.Equal({"Indicare il cognome o il nome della persona."}, Messaggi) : Messaggi.Clear()
        t.Rows.Remove(rVuota)
        f.tlbGenera.PerformClick() : Pump(100)
        ' Once the empty row is removed, the three remaining rows are generated.
        Assert.StartsWith("Sono stati selezionati 3 utenti", Messaggi.Last) : Messaggi.Clear()
        ' Names are NAME.SURNAME in capitals, with spaces and apostrophes removed:
        ' GIANPIERO.DAMICO. BARTOLOMEO.LUNGHISSI is cut to 20 characters. Gialli gets suffix 2
        ' because PAOLO.GIALLI exists. The ORDER BY puts Gialli last, because false sorts before
        ' true.
        Assert.Equal({"GIANPIERO.DAMICO|E|D'Amico", "BARTOLOMEO.LUNGHISSI|E|Lunghissimocognome", "PAOLO.GIALLI2|E|Gialli"},
                     Query("SELECT og_coperat || '|' || opsutipo || '|' || opdescont FROM organig JOIN operat ON opnome = og_coperat WHERE og_conto = 10010001 AND og_progr > 1 ORDER BY og_descont = 'Gialli', og_progr").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' The existing PAOLO.GIALLI is left unchanged.
        Assert.Equal("", Query("SELECT opsutipo FROM operat WHERE opnome = 'PAOLO.GIALLI'").Rows(0)(0))
        Assert.Equal(0, f.dsOrga.Tables("NOSOCIAL").Rows.Count)
        Assert.Equal(4, f.dsOrga.Tables("SOCIAL").Rows.Count)
        NessunErrore()
    End Sub

    ''' <summary>The purge removes only the chosen kinds of data of the ticked users, after Yes.</summary>
    <Fact>
    Public Sub PurgesOnlyTheChosenDataOfTheTickedUsers()
        ' Post 1 is MARIO.ROSSI's and post 2 is admin's. Post 2 is addressed to relation 1 through
        ' supostar.
        Query("INSERT INTO supostt (spt_postid, codditt, spt_opnome, spt_testo, spt_ultagg) VALUES (1, 'PROVA', 'MARIO.ROSSI', 'di Mario', now()), (2, 'PROVA', 'admin', 'di admin', now())")
        Query("INSERT INTO supostar VALUES (2, 1)")
        Query("INSERT INTO supostco (spc_postid, spc_riga, spc_opnome, spc_testo) VALUES (1, 1, 'admin', 'c admin'), (2, 1, 'MARIO.ROSSI', 'c mario'), (2, 2, 'ANNA.VERDI', 'c anna')")
        ' Votes are post, row (0 for the post itself), operator and value. admin votes on comments
        ' 2/1 and 2/2, and MARIO.ROSSI votes on post 2.
        Query("INSERT INTO supostlk VALUES (2, 1, 'admin', 'S'), (2, 2, 'admin', 'S'), (2, 0, 'MARIO.ROSSI', 'S')")
        Dim f As FRMXXCANC = DirectCast(Apri("FRMXXCANC"), FRMXXCANC)
        ' The ordinal sort puts the uppercase names before "admin".
        Assert.Equal({"ANNA.VERDI", "LUCA.BIANCHI", "MARIO.ROSSI", "OSPITE", "admin"}, f.dttUser.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("xx_user"))).OrderBy(Function(s) s, StringComparer.Ordinal))
        ' Each post has a file stored in its own id folder, P1 and P2, which are created on disk
        ' below.
        Query("INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, spd_path, spd_idfile) VALUES (1, 1, 'F', 'a.txt', 'P1'), (2, 1, 'F', 'b.txt', 'P2')")
        Dim strFiles As String = New CLE__MENU().getSocialFilesDir()
        For Each strFile As String In {"P1/a.txt", "P2/b.txt"}
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFiles & strFile))
            IO.File.WriteAllText(strFiles & strFile, "x")
        Next
        ' Ticks only MARIO.ROSSI.
        ClicCella(f.grUser, f.dttUser.Rows.IndexOf(f.dttUser.Select("xx_user = 'MARIO.ROSSI'")(0)), "xx_sel")
        f.ckRelazioni.Checked = True : f.ckPost.Checked = True : f.ckCommenti.Checked = True
        ' A No to the confirmation must leave everything in place, so all three relations are
        ' still there.
        Risposta = DialogResult.No
        f.cmdAvvia.PerformClick() : Pump(100)
        Assert.Equal(3, Conta("SELECT 1 FROM surelaz"))
        Risposta = DialogResult.Yes
        f.cmdAvvia.PerformClick() : Pump(100)
        ' Relations involving MARIO.ROSSI are removed.
        Assert.Equal({"ANNA.VERDI", "LUCA.BIANCHI"}, Query("SELECT sur_opnome2 FROM surelaz ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal({2}, Query("SELECT spt_postid FROM supostt").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        ' Deleting MARIO.ROSSI's post also removes its file folder P1, while admin's P2 stays.
        Assert.False(IO.Directory.Exists(strFiles & "P1"))
        Assert.True(IO.File.Exists(strFiles & "P2/b.txt"))
        ' MARIO.ROSSI's comment 2/1 is deleted, and admin's comment 1/1 goes with MARIO.ROSSI's
        ' post. ANNA.VERDI's 2/2 stays.
        Assert.Equal({"2/2"}, Query("SELECT spc_postid || '/' || spc_riga FROM supostco").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' admin's vote on the deleted comment 2/1 goes. MARIO.ROSSI's vote on post 2 (row 0)
        ' stays, because votes were not a chosen kind.
        Assert.Equal({"0", "2"}, Query("SELECT spk_riga::text FROM supostlk ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' admin's post to the deleted relation stays private (its recipient row is kept); messages were not chosen.
        Assert.Equal(1, Conta("SELECT 1 FROM supostar WHERE spar_postid = 2 AND spar_relid = 1"))
        Assert.Equal(2, Conta("SELECT 1 FROM sumsgr WHERE smr_opnome = 'MARIO.ROSSI' OR smr_msgid = 1"))
        ' The operator record itself remains, still internal.
        Assert.Equal(1, Conta("SELECT 1 FROM operat WHERE opnome = 'MARIO.ROSSI' AND opsutipo = 'I'"))
        ' The purge's own messages are cleared before the final error check.
        Messaggi.Clear()
        NessunErrore()
    End Sub
End Class
