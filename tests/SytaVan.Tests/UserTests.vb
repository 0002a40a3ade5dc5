Imports SytaVan

''' <summary>Users, relations, lists, notification settings and private messages, on admin's sample rows:
''' relations with MARIO.ROSSI (list 1 Colleghi), ANNA.VERDI (list 2 Clienti), LUCA.BIANCHI (no list).</summary>
Public Class UserTests
    Inherits Prova

    ''' <summary>
    ''' Counts the rows the query returns, so a SELECT 1 with a WHERE clause gives the number of
    ''' matching records.
    ''' </summary>
    Private Shared Function Conta(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
        Return Query(strSql, aParams).Rows.Count
    End Function

    ''' <summary>Right click on the card: the menu is built as the user sees it.</summary>
    Private Shared Sub Menu(ByVal u As NTSXXUSER)
        ' Calls the card's MouseDown handler directly with a right-button click at (5,5).
        ' Pump(100) then lets the queued UI work run, so the menu items' Visible and Checked
        ' values are current before they are asserted.
        u.NTSXXUSER_MouseDown(u, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Pump(100)
    End Sub

    Private Shared Function Entita(ByVal strOperatore As String) As CLEXXSOCI
        ' The operator is read from this process-wide variable, so it is set before the entity is
        ' built and initialised. It also stays set for whatever runs after it in the same test.
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", strOperatore)
        Dim c As New CLEXXSOCI
        c.Init(New CLE__APP, Nothing, Nothing, "Social")
        Return c
    End Function

    ''' <summary>Search and list filter, add and remove, OK returns the selection; bPar1 wants exactly one.</summary>
    <Fact>
    Public Sub PickerFiltersAddsAndReturnsTheSelection()
        Dim f As FRMXXSELU = DirectCast(Apri("FRMXXSELU"), FRMXXSELU)
        ' Four filter entries: Tutte, Nessuna lista and admin's two lists, Colleghi and Clienti.
        Assert.Equal(4, f.cbLista.Items.Count)
        ' With no search and no list filter, the grid shows admin's three related users.
        Assert.Equal(3, f.dttUtenti.Rows.Count)
        ' "ross" matches MARIO.ROSSI regardless of case, so it is the only row left.
        f.edCerca.Text = "ross" : Pump(100)
        Assert.Equal({"MARIO.ROSSI"}, f.dttUtenti.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("opNome"))))
        ' the tick made with the mouse counts at once
        ClicCella(f.grUser, 0, "xx_selrel") : f.cmdAdd.PerformClick()
        ' Only the row ticked in the grid reaches the selection, so Add reads the tick before the
        ' cell is left.
        Assert.Equal({"MARIO.ROSSI"}, f.dttSel.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("opNome"))))
        ' The search is cleared first, so that only the list filter applies. Clienti is list 2,
        ' whose sole member is ANNA.VERDI.
        f.edCerca.Text = "" : f.cbLista.SelectedIndex = f.cbLista.FindStringExact("Clienti") : Pump(100)
        Assert.Equal({"ANNA.VERDI"}, f.dttUtenti.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("opNome"))))
        ' Nessuna lista keeps the related users who belong to no list, which leaves LUCA.BIANCHI.
        f.cbLista.SelectedIndex = f.cbLista.FindStringExact("Nessuna lista") : Pump(100)
        Assert.Equal({"LUCA.BIANCHI"}, f.dttUtenti.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("opNome"))))
        f.cbLista.SelectedIndex = f.cbLista.FindStringExact("Tutte") : Pump(100)
        ' cmdSelUser ticks every visible row, and Add copies all three. The second Add is not
        ' expected to create duplicates.
        f.cmdSelUser.PerformClick() : f.cmdAdd.PerformClick()
        f.cmdAdd.PerformClick()
        Assert.Equal(3, f.dttSel.Rows.Count)
        ' Ticking LUCA.BIANCHI in the selection grid marks him as the row Remove takes out.
        f.dttSel.Select("opNome = 'LUCA.BIANCHI'")(0)("xx_selsel") = "S"
        f.cmdRemove.PerformClick()
        ' The call parameters are kept before OK, so the returned table can still be read after
        ' the form closes.
        Dim oParam As CLE__CLDP = f.oCallParams
        f.cmdOk.PerformClick() : Pump(100)
        ' Sorted because the order of the returned rows is not part of what is checked.
        Assert.Equal({"ANNA.VERDI", "MARIO.ROSSI"}, CType(oParam.ctlPar1, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("opNome"))).OrderBy(Function(s) s))
        NessunErrore()

        ' With bPar1=true the picker must return exactly one user.
        Dim f1 As FRMXXSELU = DirectCast(Apri("FRMXXSELU", "bPar1=true"), FRMXXSELU)
        ' Selecting all three and pressing OK breaks the one-user rule. The test expects no
        ' result, one message and the form left open.
        f1.cmdSelUser.PerformClick() : f1.cmdAdd.PerformClick()
        f1.cmdOk.PerformClick() : Pump(100)
        Assert.Null(f1.oCallParams.ctlPar1)
        Assert.Single(Messaggi)
        Assert.False(f1.IsDisposed)
        ' Ticks every selected row, then unticks the first one, so Remove keeps exactly that row
        ' and OK returns a table with one row.
        f1.cmdSelSel.PerformClick()
        f1.dttSel.Rows(0)("xx_selsel") = "N"
        f1.cmdRemove.PerformClick()
        f1.cmdOk.PerformClick() : Pump(100)
        Assert.Equal(1, CType(f1.oCallParams.ctlPar1, DataTable).Rows.Count)
    End Sub

    ''' <summary>The card shows name and company; its menu creates and removes the relation, adds to and
    ''' removes from a list, excludes from and includes in a company and opens its targets.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UserCardAndItsMenu(ByVal bBis As Boolean)
        ' The theory runs the same steps twice, once with SYTAVAN_BIS set and once without it.
        If bBis Then Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Using bmp As New Drawing.Bitmap(8, 8)
            ' Writes an 8x8 PNG into the images directory, so the card has a real file behind
            ' opsuimage to load into imgUser.
            bmp.Save(IO.Path.Combine(New CLE__MENU().getImagesDir, "ospite.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        Query("UPDATE operat SET opsuimage = 'ospite.png' WHERE opnome = 'OSPITE'")
        Dim u As NTSXXUSER = Trova(Of NTSXXUSER)(Apri("NTSXXUSER", "strPar1=OSPITE"))
        Assert.Equal("Ospite", u.lbNome.Text)
        Assert.Equal("Azienda di prova S.r.l.", u.lbAzienda.Text)
        Assert.NotNull(u.imgUser.Image)
        Menu(u)
        ' OSPITE has no relation with admin yet, so only creating a relation is offered, and
        ' Cancella and Nuovo stay hidden.
        Assert.True(u.tlbCreaRelazione.Visible)
        Assert.False(u.tlbCancella.Visible)
        Assert.False(u.tlbNuovo.Visible)
        u.tlbCreaRelazione.PerformClick() : Pump(100)
        Assert.Equal(1, Conta("SELECT 1 FROM surelaz WHERE sur_opnome1 = 'admin' AND sur_opnome2 = 'OSPITE'"))

        Menu(u)
        Assert.False(u.tlbCreaRelazione.Visible)
        Assert.True(u.tlbCancella.Visible AndAlso u.tlbNuovo.Visible AndAlso u.tlbCercaPost.Visible)
        ' The two list items take their captions from admin's lists in no fixed order, so the
        ' captions are sorted before comparing.
        Assert.Equal({"Clienti", "Colleghi"}, {u.tlbLista1.Caption, u.tlbLista2.Caption}.OrderBy(Function(s) s))
        Dim tlbClienti As NTSBarMenuItem = If(u.tlbLista1.Caption = "Clienti", u.tlbLista1, u.tlbLista2)
        Assert.False(tlbClienti.Checked)
        tlbClienti.PerformClick() : Pump(100)
        ' Clienti is list 2, so the membership row must carry srl_codsuli = 2.
        Assert.Equal(1, Conta("SELECT 1 FROM surelazl l JOIN surelaz r ON r.sur_relid = l.srl_relid WHERE r.sur_opnome2 = 'OSPITE' AND l.srl_codsuli = 2"))
        Menu(u)
        Assert.True(tlbClienti.Checked)
        ' A second click on a checked list item removes the membership again, which leaves no list
        ' rows for OSPITE.
        tlbClienti.PerformClick() : Pump(100)
        Assert.Equal(0, Conta("SELECT 1 FROM surelazl l JOIN surelaz r ON r.sur_relid = l.srl_relid WHERE r.sur_opnome2 = 'OSPITE'"))

        Menu(u)
        ' The company items are not in a fixed order, so the one captioned SECONDA is picked.
        Dim tlbSeconda As NTSBarMenuItem = If(u.tlbDitta1.Caption = "SECONDA", u.tlbDitta1, u.tlbDitta2)
        Assert.Equal("SECONDA", tlbSeconda.Caption)
        tlbSeconda.PerformClick() : Pump(100)
        ' Excluding OSPITE from SECONDA is stored as a row in surelnd tied to the relation.
        Assert.Equal(1, Conta("SELECT 1 FROM surelnd n JOIN surelaz r ON r.sur_relid = n.srn_relid WHERE r.sur_opnome2 = 'OSPITE' AND n.codditt = 'SECONDA'"))
        Menu(u)
        Assert.True(tlbSeconda.Checked)
        tlbSeconda.PerformClick() : Pump(100)
        ' Clicking the checked item again includes the user once more, and the whole exclusion
        ' table is empty.
        Assert.Equal(0, Conta("SELECT 1 FROM surelnd"))

        u.tlbApriScheda.PerformClick() : Pump(100)
        ' The card opens FRMSUUSER in a host, passing the user's name as strPar1.
        Assert.Equal("OSPITE", CType(DirectCast(Aperta("FRMSUUSER"), FRM__HOST).oParam, CLE__CLDP).strPar1)
        u.tlbCercaPost.PerformClick() : Pump()
        Assert.IsType(Of FRMXXVIMP)(Aperta("FRMXXVIMP"))
        Dim lModali As New List(Of String)
        For Each strNome As String In {"FRMXXNEWP", "FRMCRCRA2"}
            ' The modal handlers record the name of each form they receive and cancel it. This
            ' checks that both dialogs open, and in this order.
            Modali(strNome) = Function(f As Form)
                                  lModali.Add(f.Name)
                                  Return DialogResult.Cancel
                              End Function
        Next
        u.tlbNuovoPost.PerformClick() : u.tlbNuovoAppunt.PerformClick()
        ' Names are upper-cased because the Name property may differ in case from the registered
        ' key.
        Assert.Equal({"FRMXXNEWP", "FRMCRCRA2"}, lModali.Select(Function(s) s.ToUpper))

        Menu(u)
        u.tlbCancella.PerformClick() : Pump(100)
        ' Deleting the relation leaves no row for OSPITE. Its list and exclusion rows were already
        ' cleared above.
        Assert.Equal(0, Conta("SELECT 1 FROM surelaz WHERE sur_opnome2 = 'OSPITE'"))
        NessunErrore()

        ' an external user with an account: Ordine and Documento open the host's documents for it
        Dim a As NTSXXUSER = Trova(Of NTSXXUSER)(Apri("NTSXXUSER", "strPar1=ANNA.VERDI"))
        Assert.Equal("Cliente Alfa S.r.l.", a.lbAzienda.Text)
        Menu(a)
        ' For ANNA.VERDI, who has a company and an account, the order and document items are
        ' shown.
        Assert.True(a.tlbNuovoOrdine.Visible AndAlso a.tlbNuovoDoc.Visible)
        a.tlbNuovoOrdine.PerformClick() : a.tlbNuovoDoc.PerformClick() : Pump(100)
        Assert.NotNull(Aperta("FRMORGSOR"))
        Assert.NotNull(Aperta("FRMVEBOLL"))
        NessunErrore()
    End Sub

    ''' <summary>The list tile shows name and members, renames, takes a dropped card and is deleted.</summary>
    <Fact>
    Public Sub ListTileRenamesTakesACardAndIsDeleted()
        ' dPar1=1 is list Colleghi, whose one member is MARIO.ROSSI.
        Dim l As NTSXXLISR = Trova(Of NTSXXLISR)(Apri("NTSXXLISR", "dPar1=1"))
        Assert.Equal("Colleghi", l.lbLista.Text)
        Assert.Equal("1", l.lbNMembri.Text)
        ' Without dPar1, the tile stands for Nessuna lista, whose one member is LUCA.BIANCHI.
        Dim n As NTSXXLISR = Trova(Of NTSXXLISR)(Apri("NTSXXLISR"))
        Assert.Equal("Nessuna lista", n.lbLista.Text)
        Assert.Equal("1", n.lbNMembri.Text)

        l.tlbModificaNome.PerformClick() : Pump(100)
        Assert.True(l.edNomeLista.Visible)
        l.edNomeLista.Text = "Colleghi ufficio"
        ' The Validated handler is called directly, since no real focus change happens here. Its
        ' result is checked both on the label and in tabsuli.
        l.edNomeLista_Validated(l.edNomeLista, EventArgs.Empty) : Pump(100)
        Assert.Equal("Colleghi ufficio", l.lbLista.Text)
        Assert.Equal("Colleghi ufficio", Query("SELECT tb_dessuli FROM tabsuli WHERE tb_codsuli = 1").Rows(0)(0))

        Dim u As NTSXXUSER = Trova(Of NTSXXUSER)(Apri("NTSXXUSER", "strPar1=LUCA.BIANCHI", "bPar5=true"))
        ' The card is wrapped in a DataObject and dropped onto the tile with the Link effect,
        ' which adds LUCA.BIANCHI to list 1.
        l.NTSXXLISR_DragDrop(l, New DragEventArgs(New DataObject(u), 0, 0, 0, DragDropEffects.Link, DragDropEffects.Link)) : Pump(100)
        Assert.Equal("2", l.lbNMembri.Text)

        l.tlbCancellaLista.PerformClick() : Pump(100)
        Assert.Equal(0, Conta("SELECT 1 FROM tabsuli WHERE tb_codsuli = 1"))
        ' After list 1 is deleted, MARIO.ROSSI and LUCA.BIANCHI are in no list, so Nessuna lista
        ' counts 2.
        Assert.Equal("2", Trova(Of NTSXXLISR)(Apri("NTSXXLISR")).lbNMembri.Text)
        NessunErrore()
    End Sub

    ''' <summary>FRMXXNOTI from the card loads the five defaults, Conferma saves them, the next open shows them.</summary>
    <Fact>
    Public Sub NotificationDefaultsLoadSaveAndShowAgain()
        Dim u As NTSXXUSER = Trova(Of NTSXXUSER)(Apri("NTSXXUSER", "strPar1=MARIO.ROSSI", "bPar5=true"))
        Dim lLetti As New List(Of String)
        ' On each open, the handler records the five combo values in the order post, comm, like,
        ' file, msg, then changes two of them.
        Modali("FRMXXNOTI") = Function(f As Form)
                                  Dim n As FRMXXNOTI = DirectCast(f, FRMXXNOTI)
                                  lLetti.Add(String.Concat({n.cbSur_notifypost, n.cbSur_notifycomm, n.cbSur_notifylike, n.cbSur_notifyfile, n.cbSur_notifymsg}.Select(Function(c) CStr(c.SelectedValue))))
                                  ' as the user does: choose in each combo, then leave it for Conferma
                                  n.cbSur_notifypost.Focus() : n.cbSur_notifypost.SelectedValue = "S"
                                  n.cbSur_notifymsg.Focus() : n.cbSur_notifymsg.SelectedValue = "N"
                                  n.cmdConferma.Focus() : Pump(100)
                                  n.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        Menu(u)
        u.tlbNotifiche.PerformClick() : Pump(100)
        Dim r As DataRow = Query("SELECT * FROM surelaz WHERE sur_opnome1 = 'admin' AND sur_opnome2 = 'MARIO.ROSSI'").Rows(0)
        ' Only post and msg were changed, so the stored row reads S/P/P/P/N.
        Assert.Equal("S/P/P/P/N", String.Join("/", {"post", "comm", "like", "file", "msg"}.Select(Function(s) CStr(r("sur_notify" & s)))))
        u.tlbNotifiche.PerformClick() : Pump(100)
        ' The first open shows the five P defaults, and the second shows the values saved by the
        ' first.
        Assert.Equal({"PPPPP", "SPPPN"}, lLetti)
        NessunErrore()
    End Sub

    ''' <summary>Per-post notifications, nine users a page: confirmed from FRMXXCOMS (grids), stored, and
    ''' shown again from the post card (cards), where Annulla keeps them.</summary>
    <Fact>
    Public Sub PostNotificationsPageConfirmAndShowAgain()
        ' Post 1 is written by admin. Its author is the eleventh user on the notification pages.
        Query("INSERT INTO supostt (spt_postid, spt_opnome, spt_testo) VALUES (1, 'admin', 'Post di prova')")
        For i As Integer = 1 To 8
            Query("INSERT INTO operat (opnome, opdescont, opdescont2, opsutipo, opgruppo) VALUES (@p0, 'Utente', @p1, 'I', 1)", "U" & i, CStr(i))
            ' Relations 11 to 18 link admin to U1..U8.
            Query("INSERT INTO surelaz (sur_relid, sur_opnome1, sur_opnome2) VALUES (@p0, 'admin', @p1)", 10 + i, "U" & i)
        Next
        ' Every admin relation except relid 3 becomes a recipient of post 1.
        Query("INSERT INTO supostar SELECT 1, sur_relid FROM surelaz WHERE sur_relid <> 3")
        ' recipients: MARIO, ANNA, U1..U8, plus the author: 11 users on two pages
        Dim strPrimo As String = "", strDecimo As String = ""
        Modali("FRMXXNOTP") = Function(f As Form)
                                  Dim n As FRMXXNOTP = DirectCast(f, FRMXXNOTP)
                                  ' 11 users at nine a page make two pages: 9 on the first and 2
                                  ' on the second.
                                  Assert.Equal(11, n.dttNotifiche.Rows.Count)
                                  Assert.Equal("Pagina 1 di 2", n.lbPage.Text)
                                  Assert.True(n.pnAll.Controls("ceUser9").Visible)
                                  Assert.True(Raggiungibile(n.pnAll.Controls("cbComm1")) AndAlso Raggiungibile(n.cmdConferma))
                                  ' Row 0 sits in slot 1 of page 1, and row 9 sits in slot 1 of
                                  ' page 2. Their operators are kept so the stored rows can be
                                  ' matched later.
                                  strPrimo = CStr(n.dttNotifiche.Rows(0)("sn_coperat"))
                                  strDecimo = CStr(n.dttNotifiche.Rows(9)("sn_coperat"))
                                  CType(n.pnAll.Controls("cbComm1"), NTSComboBox).SelectedValue = "S"
                                  n.cmdProssimo.PerformClick() : Pump(100)
                                  Assert.Equal("Pagina 2 di 2", n.lbPage.Text)
                                  ' Page 2 holds only 2 users, so slot 3 is hidden.
                                  Assert.False(n.pnAll.Controls("ceUser3").Visible)
                                  ' The file combo is stored as sn_notifymod. So strDecimo becomes
                                  ' PPN, and strPrimo, with comm set to S, becomes SPP.
                                  CType(n.pnAll.Controls("cbFile1"), NTSComboBox).SelectedValue = "N"
                                  n.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        ' With SYTAVAN_BIS set, FRMXXCOMS is opened. Per the summary, this is the grid view.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", "1")
        Dim c As FRMXXCOMS = Assert.IsType(Of FRMXXCOMS)(Apri("FRMXXCOMS", "dPar1=1"))
        c.cmdNotifiche.PerformClick() : Pump(100)
        Dim d As DataTable = Query("SELECT sn_coperat, sn_notifycomm || sn_notifylike || sn_notifymod AS v FROM supostn WHERE sn_postid = 1 AND sn_notifycomm || sn_notifylike || sn_notifymod <> 'PPP' ORDER BY 1")
        Assert.Equal({strDecimo & "=PPN", strPrimo & "=SPP"}.OrderBy(Function(s) s), d.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)) & "=" & CStr(r(1))).OrderBy(Function(s) s))
        ' All 11 users are stored, including the nine that were left at PPP.
        Assert.Equal(11, Conta("SELECT 1 FROM supostn WHERE sn_postid = 1"))
        c.Close()

        ' With the variable cleared, the same dialog is reached from the post card, which per the
        ' summary uses cards.
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", Nothing)
        Dim strMostrato As String = ""
        Modali("FRMXXNOTP") = Function(f As Form)
                                  Dim n As FRMXXNOTP = DirectCast(f, FRMXXNOTP)
                                  Dim i As Integer = n.dttNotifiche.Rows.Cast(Of DataRow).ToList.FindIndex(Function(r) CStr(r("sn_coperat")) = strPrimo)
                                  ' strPrimo's combo is read only when that user is on the first
                                  ' page (index 0..8). Otherwise strMostrato stays empty and the S
                                  ' check fails.
                                  If i >= 0 AndAlso i < 9 Then strMostrato = CStr(CType(n.pnAll.Controls("cbComm" & (i + 1)), NTSComboBox).SelectedValue)
                                  ' The value is changed to N before Annulla, so the stored SPP
                                  ' checked below shows that nothing was saved.
                                  CType(n.pnAll.Controls("cbComm" & (i + 1)), NTSComboBox).SelectedValue = "N"
                                  ' a choice carried to the next page is undone by Annulla too
                                  n.cmdProssimo.PerformClick() : Pump(100)
                                  Assert.Equal("Pagina 2 di 2", n.lbPage.Text)
                                  n.cmdAnnulla.PerformClick()
                                  Return DialogResult.Cancel
                              End Function
        Dim m As NTSXXMESS = Trova(Of NTSXXMESS)(Apri("NTSXXMESS", "dPar1=1", "bPar5=true"))
        m.cmdNotifiche.PerformClick() : Pump(100)
        Assert.Equal("S", strMostrato)
        Assert.Equal(2, Conta("SELECT 1 FROM supostn WHERE sn_postid = 1 AND sn_notifycomm || sn_notifylike || sn_notifymod <> 'PPP'"))
        Assert.Equal("SPP", Query("SELECT sn_notifycomm || sn_notifylike || sn_notifymod FROM supostn WHERE sn_postid = 1 AND sn_coperat = @p0", strPrimo).Rows(0)(0))

        ' from the composer (cards): a recipient and the author, confirmed before Pubblica, stored with the new post
        Modali("FRMXXNOTP") = Function(f As Form)
                                  Dim n As FRMXXNOTP = DirectCast(f, FRMXXNOTP)
                                  Dim i As Integer = n.dttNotifiche.Rows.Cast(Of DataRow).ToList.FindIndex(Function(r) CStr(r("sn_coperat")) = "MARIO.ROSSI")
                                  ' The like combo maps to sn_notifylike, so MARIO.ROSSI is stored
                                  ' as PSP.
                                  CType(n.pnAll.Controls("cbPiace" & (i + 1)), NTSComboBox).SelectedValue = "S"
                                  n.cmdConferma.PerformClick()
                                  Return DialogResult.OK
                              End Function
        Dim ce As NTSXXNEWT = DirectCast(Apri("FRMXXNEWP"), FRMXXNEWP).ceNewt
        ce.edMessaggio.Text = "Con notifiche"
        Assert.True(ce.AggiungiUtente("MARIO.ROSSI")) : Pump(100)
        ce.cmdNotifiche.PerformClick() : Pump(100)
        ' A longer pump gives publishing time to write the post together with its notification
        ' rows.
        ce.cmdConferma.PerformClick() : Pump(300)
        ' Ordinal ordering puts uppercase "MARIO.ROSSI" before "admin".
        Assert.Equal({"MARIO.ROSSI=PSP", "admin=PPP"}, Query("SELECT sn_coperat || '=' || sn_notifycomm || sn_notifylike || sn_notifymod FROM supostn WHERE sn_postid = 2").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).OrderBy(Function(s) s, StringComparer.Ordinal))
        NessunErrore()
    End Sub

    ''' <summary>The message tile shows the last message and participants; Rispondi opens FRMSUMESS with it;
    ''' Cancella deletes it after Yes.</summary>
    <Fact>
    Public Sub MessageTileShowsRepliesAndDeletes()
        Dim t As NTSXXMSGI = Trova(Of NTSXXMSGI)(Apri("NTSXXMSGI", "dPar1=1"))
        Assert.Equal("Ci sarò, grazie.", t.lbMsg.Text)
        ' A message created today is dated starting with "Oggi".
        Assert.StartsWith("Oggi", t.lbDataCreazione.Text)
        Assert.True(t.ceUser.Visible AndAlso t.ceUser2.Visible)
        ' Two participants are shown as cards, and the one more is summed up in this label.
        Assert.Equal("e altri 1", t.lbAltri.Text)
        t.cmdApri.PerformClick() : Pump(100)
        ' The message id reaches FRMSUMESS as the double dPar1.
        Assert.Equal(1.0, CType(DirectCast(Aperta("FRMSUMESS"), FRM__HOST).oParam, CLE__CLDP).dPar1)
        NessunErrore()
        Assert.True(t.cmdCancella.Visible)
        ' Risposta is the answer given to the confirmation. No leaves the message in place.
        Risposta = DialogResult.No
        t.cmdCancella.PerformClick() : Pump(100)
        Assert.Equal(1, Conta("SELECT 1 FROM sumsgt WHERE smt_msgid = 1"))
        Risposta = DialogResult.Yes
        t.cmdCancella.PerformClick() : Pump(100)
        Assert.Equal(0, Conta("SELECT 1 FROM sumsgt WHERE smt_msgid = 1"))
        ' Deleting a message also removes its detail rows in sumsgd.
        Assert.Equal(0, Conta("SELECT 1 FROM sumsgd WHERE emd_msgid = 1"))
    End Sub

    ''' <summary>Rule: only group 0 or the creator may delete a message, on the tile and in the entity.</summary>
    <Fact>
    Public Sub OnlyGroupZeroOrTheCreatorDeletesAMessage()
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", "MARIO.ROSSI")
        ' MARIO.ROSSI is neither in group 0 nor the creator of message 2, so the tile hides
        ' Cancella. For message 1, which he created, it is shown.
        Assert.False(Trova(Of NTSXXMSGI)(Apri("NTSXXMSGI", "dPar1=2")).cmdCancella.Visible)
        Assert.True(Trova(Of NTSXXMSGI)(Apri("NTSXXMSGI", "dPar1=1")).cmdCancella.Visible)
        Dim mario As CLEXXSOCI = Entita("MARIO.ROSSI")
        Assert.False(mario.CancellaMessaggio(2))
        ' LUCA.BIANCHI did not create message 1 and is refused.
        Assert.False(Entita("LUCA.BIANCHI").CancellaMessaggio(1))
        Assert.Equal(2, Conta("SELECT 1 FROM sumsgt"))
        Assert.True(mario.CancellaMessaggio(1))
        ' admin deletes message 2 under the group 0 rule, after which no detail rows remain.
        Assert.True(Entita("admin").CancellaMessaggio(2))
        Assert.Equal(0, Conta("SELECT 1 FROM sumsgd"))
    End Sub

    ''' <summary>Rules of relations and lists: no relation with oneself or an unknown user, no use of another's
    ''' list, one relation however often it is added, list members expanded for recipients, memberships gone
    ''' with the relation or the list.</summary>
    <Fact>
    Public Sub RelationAndListMembershipAndExpansion()
        ' List 3 belongs to MARIO.ROSSI, so admin may not use it.
        Query("INSERT INTO tabsuli VALUES (3, 'Di Mario', 'MARIO.ROSSI')")
        Dim a As CLEXXSOCI = Entita("admin")
        ' -1 stands for no list. A relation with oneself, with an unknown user, or through
        ' another's list is refused.
        Assert.False(a.AddUser(-1, "admin"))
        Assert.False(a.AddUser(-1, "NESSUNO"))
        Assert.False(a.AddUser(3, "OSPITE"))
        Assert.True(a.AddUser(-1, "MARIO.ROSSI"))
        ' Adding an existing relation with list 2 keeps the one relation row and only adds the
        ' membership.
        Assert.True(a.AddUser(2, "MARIO.ROSSI"))
        Assert.Equal(1, Conta("SELECT 1 FROM surelaz WHERE sur_opnome2 = 'MARIO.ROSSI'"))
        ' Members come back as names each followed by a comma. A list that is not the caller's
        ' gives an empty string.
        Assert.Equal("ANNA.VERDI,MARIO.ROSSI,", a.GetUserDaLista(2))
        Assert.Equal("", a.GetUserDaLista(3))
        Dim m As CLEXXSOCI = Entita("MARIO.ROSSI")
        ' MARIO.ROSSI can neither rename nor delete admin's list 2, and a blank name is refused.
        Assert.False(m.SalvaLista(2, "Rubata"))
        Assert.False(m.CancellaLista(2))
        Assert.False(a.SalvaLista(2, " "))
        Assert.True(a.CancellaDaLista(2, "ANNA.VERDI"))
        Assert.Equal("MARIO.ROSSI,", a.GetUserDaLista(2))
        Assert.True(a.CancellaUser("MARIO.ROSSI"))
        ' Removing the relation also drops MARIO.ROSSI from lists 1 and 2.
        Assert.Equal("", a.GetUserDaLista(1) & a.GetUserDaLista(2))
        Assert.True(a.CancellaLista(2))
        Assert.Equal(0, Conta("SELECT 1 FROM surelazl"))
        ' After list 2 is deleted no membership rows remain, while the relations with ANNA.VERDI
        ' and LUCA.BIANCHI stay.
        Assert.Equal(2, Conta("SELECT 1 FROM surelaz WHERE sur_opnome1 = 'admin'"))
    End Sub

    ''' <summary>Rule: notification values are S, N or P only; all P on a user without relation creates nothing,
    ''' another value creates the relation; another operator's relation cannot be changed.</summary>
    <Fact>
    Public Sub NotificationValuesSNP()
        Dim a As CLEXXSOCI = Entita("admin")
        Dim dtt As DataTable = Nothing
        ' dtt is filled with OSPITE's settings even though no relation exists yet.
        Assert.True(a.GetPermessiUser("OSPITE", 0, dtt))
        Assert.True(a.SalvaNotifiche(0, dtt))
        ' Saving all P for a user without a relation writes nothing.
        Assert.Equal(0, Conta("SELECT 1 FROM surelaz WHERE sur_opnome2 = 'OSPITE'"))
        dtt.Rows(0)("sur_notifylike") = "X"
        ' A value outside S, N and P is refused. A valid N then creates the relation with that
        ' value.
        Assert.False(a.SalvaNotifiche(0, dtt))
        dtt.Rows(0)("sur_notifylike") = "N"
        Assert.True(a.SalvaNotifiche(0, dtt))
        Assert.Equal("N", Query("SELECT sur_notifylike FROM surelaz WHERE sur_opnome1 = 'admin' AND sur_opnome2 = 'OSPITE'").Rows(0)(0))
        ' Asking for one's own settings fails.
        Assert.False(a.GetPermessiUser("admin", 0, dtt))
        Assert.True(a.GetPermessiUser("MARIO.ROSSI", 0, dtt))
        dtt.Rows(0)("sur_notifypost") = "S"
        ' Another operator cannot save admin's relation 1 with MARIO.ROSSI, so sur_notifypost
        ' stays P.
        Assert.False(Entita("LUCA.BIANCHI").SalvaNotifiche(1, dtt))
        Assert.Equal("P", Query("SELECT sur_notifypost FROM surelaz WHERE sur_relid = 1").Rows(0)(0))
    End Sub
End Class
