' Shows a small two-line tile that describes one record and lets the user open it or start related
' records from a popup menu. The kind of record comes from oCallParams.strPar1: a document, order,
' offer, item, account, lead, web link, file, question, opportunity or activity. NTSSetParam
' stores the menu, application, parent form and parameters. It then runs IstanziaBE, either inline
' when IsBis is true or on a new thread. IstanziaBE creates and initialises the CLEXXSOCI entity,
' then calls AggiornaDati, which picks a Crea* method; that method fills one dtt* table and writes
' lbLinea1 and lbLinea2, through Invoke when off the UI thread. The open, preview and menu
' handlers later read row 0 of those tables together with strTipo and lClienteLead, so they depend
' on a Crea* run that succeeded.
Partial Public Class NTSXXGEST
    Inherits NTSUserControl

    ' Funzioni di gestione eventi da propagare verso il basso
    Public Event GestSelezionato As NTSEventHandler
    ''' <summary>
    ''' Raised by tlbRimuovi_ItemClick after the tile has disposed itself. GestSelezionato, declared
    ''' above, is raised by SetSelected each time the tile is selected.
    ''' </summary>
    Public Event Rimosso As NTSEventHandler
    ''' <summary>
    ''' Created by IstanziaBE. It is Nothing until then, so Crea* methods that query through it must
    ''' run after IstanziaBE has assigned it.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' strPar1 picks the tile kind, and strPar2 to strPar4 with dPar1 to dPar3 carry the record
    ''' key. bPar1 turns off selection and bPar2 hides the Rimuovi menu item.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' The form found by NTSSetParam. It supplies the remoting settings, DittaCorrente, NTSScript
    ''' and NTSProcessStart, and it receives the entity's events.
    ''' </summary>
    Public oParent As FRM__CHIL
    Public strChiamante As String
    ''' <summary>
    ''' True while a drag started by this tile may still be in progress. MouseMove uses it to start
    ''' at most one DoDragDrop per button press.
    ''' </summary>
    Public bInDragDrop As Boolean
    ''' <summary>
    ''' Popup menu shown on right click. Its submenu and bar manager are assigned through the
    ''' NTSMenu property.
    ''' </summary>
    Public mnuOption As New NTSPopupMenu
    ''' <summary>
    ''' Copied from oCallParams.bPar1. When True, SetSelected does nothing, so there is no
    ''' highlight, no reload and no GestSelezionato.
    ''' </summary>
    Public bDisableSelection As Boolean = False
    ''' <summary>
    ''' Worker thread that runs IstanziaBE when IsBis is false. NTSXXGEST_Disposed stops it if the
    ''' tile goes away first.
    ''' </summary>
    Public oIstanza As Threading.Thread
    Public Delegate Sub DelegateSetControlText(ByVal oControl As Windows.Forms.Control, ByVal strTesto As String)
    ''' <summary>
    ''' Assigned by IstanziaBE only on the threaded path. It must be set before AggiornaDati runs,
    ''' because every Crea* method passes it to Invoke.
    ''' </summary>
    Public oSetControlText As DelegateSetControlText
    ''' <summary>
    ''' Copy of oCallParams.strPar1, made by AggiornaDati. It decides what Apri opens, which menu
    ''' items are visible and whether hovering shows an image.
    ''' </summary>
    Public strTipo As String
    ''' <summary>
    ''' Each of these tables is filled by exactly one Crea* method, and handlers for that tile kind
    ''' read its row 0.
    ''' </summary>
    Public dttArt As New DataTable
    Public dttConto As New DataTable
    Public dttLead As New DataTable
    Public dttDoc As New DataTable
    Public dttOrd As New DataTable
    Public dttOff As New DataTable
    Public dttOppo As New DataTable
    Public dttCract As New DataTable
    ''' <summary>
    ''' Set by CreaDaWeb and opened by Apri for tiles of kind W.
    ''' </summary>
    Public uriLink As Uri
    ''' <summary>
    ''' Image preview for item tiles. It is created on hover and discarded once the cursor moves
    ''' away.
    ''' </summary>
    Public frmImag As BNXXIMAG
    ''' <summary>
    ''' Screen position of the cursor when the preview was shown. MouseMove measures movement from
    ''' this point.
    ''' </summary>
    Public lStartX As Integer
    Public lStartY As Integer
    ''' <summary>
    ''' Lead code linked to a customer account, set by CreaDaConto. When it is nonzero, the Offerta,
    ''' Attività and Cronologia items appear and use it in place of a lead row.
    ''' </summary>
    Public lClienteLead As Integer = 0

    ''' <summary>
    ''' Declare Auto lets the runtime choose the ANSI or Unicode export of the shell32 function. The
    ''' returned IntPtr is an icon handle.
    ''' </summary>
    Public Declare Auto Function ExtractAssociatedIcon Lib "shell32" _
        (ByVal hInst As IntPtr, _
        ByVal lpIconPath As String, _
        ByRef lpiIcon As Integer) _
        As IntPtr


    ''' <summary>
    ''' Wires the mouse and drag handlers right after InitializeComponent, because the child labels
    ''' must already exist to be reached. Controls added later are not wired.
    ''' </summary>
    Public Sub New()
        ' Il metodo InitializeComponent() è richiesto per la finestra di progettazione
        InitializeComponent()
        AgganciaEventi(Me)
    End Sub

    ''' <summary>
    ''' Gestione eventi delle entity
    ''' </summary>
    ''' <param name="sender">L'object sender dell'evento</param>
    ''' <param name="e">Gli argomenti dell'evento</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        ' The entity's RemoteEvent is routed here and passed on to the parent form. Since e is
        ' ByRef, any change the form makes to it reaches the entity.
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that the host must call once after the tile is placed on its form. Until it
    ''' runs, oApp, oMenu, oParent and oCallParams are not set.
    ''' </summary>
    Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            ' oApp comes from the menu, so oMenu has to be assigned first.
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            ' FindForm returns the form that contains the control. The tile therefore has to be
            ' sited already, or the later uses of oParent in IstanziaBE and in the handlers find
            ' nothing.
            oParent = Me.FindForm
            strChiamante = ChildChiamante
            oCallParams = Param
            lbLinea1.BackColor = oMenu.oSocialColorBackAlt
            lbLinea2.BackColor = oMenu.oSocialColorBackAlt
            lbLinea1.ForeColor = oMenu.oSocialColorText
            lbLinea2.ForeColor = oMenu.oSocialColorText
            bDisableSelection = oCallParams.bPar1
            ' Attached here and not in New, so the worker thread started below can be stopped when
            ' the tile is disposed.
            AddHandler Me.Disposed, AddressOf NTSXXGEST_Disposed
            ' With IsBis, loading runs on the calling thread and the labels are filled before this
            ' method returns. Otherwise the method returns at once and the labels fill in later
            ' from the worker thread.
            If IsBis() Then
                IstanziaBE()
            Else
                oIstanza = New Threading.Thread(AddressOf IstanziaBE)
                oIstanza.Start()
            End If
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entity class by name, starts it with the parent's script, connection and remoting
    ''' settings, and then fills the tile. If creation or Init fails, the method stops with oCleSoci
    ''' possibly unset and the labels empty.
    ''' </summary>
    Public Overridable Sub IstanziaBE()
        Try
            Dim strError As String = ""
            Dim objIstanza As Object = Nothing
            If NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", objIstanza, strError) = False Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strError))
                Exit Sub
            End If
            oCleSoci = objIstanza
            ' Remoting is worked out for the entity's module, and the parent's server and port are
            ' passed along with the result, so Init below uses the same endpoint.
            oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            If oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) = False Then Exit Sub
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
            ' Must come before AggiornaDati, because on this path every Crea* call marshals label
            ' writes through oSetControlText.
            If IsBis() = False Then oSetControlText = AddressOf SetControlText
            AggiornaDati()
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub SetControlText(ByVal oControl As Windows.Forms.Control, ByVal strTesto As String)
        Try
            ' Only the worker-thread path goes through here. The text is assigned as the Crea*
            ' methods made it, as with IsBis.
            oControl.Text = strTesto
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Called once by IstanziaBE and again by SetSelected on every selection, so the labels and
    ''' tables are re-read each time the tile is clicked. A kind code not listed calls no Crea*
    ''' method. Any Crea* result is ignored, and True is returned unless an exception reaches the
    ''' handler, in which case the function ends with the default False.
    ''' </summary>
    Public Overridable Function AggiornaDati() As Boolean
        Try
            strTipo = oCallParams.strPar1
            Select Case strTipo
                Case "D"
                    ' For a document, strPar2 is the company, strPar3 the type, dPar1 the year,
                    ' strPar4 the series and dPar2 the number.
                    CreaDaDoc(oCallParams.strPar2, oCallParams.strPar3, NTSCInt(oCallParams.dPar1), oCallParams.strPar4, NTSCInt(oCallParams.dPar2))
                Case "O"
                    CreaDaOrd(oCallParams.strPar2, oCallParams.strPar3, NTSCInt(oCallParams.dPar1), oCallParams.strPar4, NTSCInt(oCallParams.dPar2))
                Case "G"
                    ' Offers take the same key as documents plus the revision in dPar3.
                    CreaDaOff(oCallParams.strPar2, oCallParams.strPar3, NTSCInt(oCallParams.dPar1), oCallParams.strPar4, NTSCInt(oCallParams.dPar2), NTSCInt(oCallParams.dPar3))
                Case "A"
                    CreaDaArt(oCallParams.strPar2, oCallParams.strPar3)
                Case "C"
                    CreaDaConto(oCallParams.strPar2, NTSCInt(oCallParams.dPar1))
                Case "L"
                    CreaDaLead(oCallParams.strPar2, NTSCInt(oCallParams.dPar1))
                Case "W"
                    CreaDaWeb(oCallParams.strPar2)
                Case "P"
                    CreaDaPNota()
                Case "T"
                    CreaDaContratto()
                Case "H"
                    CreaDaChiamata()
                Case "R"
                    CreaDaDwh()
                Case "S"
                    CreaWss(oCallParams.strPar2, NTSCInt(oCallParams.dPar1))
                Case "Y"
                    CreaDaAttivit(oCallParams.strPar2, NTSCInt(oCallParams.dPar1))
                Case "K"
                    CreaDaOpportun(oCallParams.strPar2, NTSCInt(oCallParams.dPar1))
                Case "F"
                    CreaDaFile(oCallParams.strPar2)
            End Select
            Return True
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the document header into dttDoc. A missing document disposes the tile and returns
    ''' False. Otherwise the first line gets the type description, number and optional series, and
    ''' the second line the account name and total.
    ''' </summary>
    Public Overridable Function CreaDaDoc(ByVal strDitta As String, ByVal strTipo As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer) As Boolean
        Try
            Dim strDescCF As String = ""
            Dim strDescTipo As String = ""
            oCleSoci.GetTestmag(strDitta, strTipo, lAnno, strSerie, lNum, dttDoc)
            If dttDoc.Rows.Count = 0 Then
                ' The tile removes itself when its record cannot be found, so it never shows empty
                ' text.
                Dispose()
                Return False
            End If
            ' The description comes from tm_tipork in the loaded row. A code not listed here
            ' leaves the description empty, so the line starts with " n°".
            Select Case NTSCStr(dttDoc.Rows(0)("tm_tipork"))
                Case "A" : strDescTipo = oApp.Tr(Me, 129827581501476117, "Fatt. Imm. emessa")
                Case "B" : strDescTipo = oApp.Tr(Me, 129827581508194953, "DDT emesso")
                Case "C" : strDescTipo = oApp.Tr(Me, 129827581514757537, "Corrispettivo")
                Case "E" : strDescTipo = oApp.Tr(Me, 129827580348961365, "Nota di Addeb.")
                Case "F" : strDescTipo = oApp.Tr(Me, 129827581526007681, "Ric.Fiscale Emessa")
                Case "I" : strDescTipo = oApp.Tr(Me, 129827581532257761, "Riem.Ric.Fiscali")
                Case "J" : strDescTipo = oApp.Tr(Me, 129827581546945449, "Nota Accr. ric.")
                Case "L" : strDescTipo = oApp.Tr(Me, 129827581540851621, "Fatt. Imm. ric.")
                Case "M" : strDescTipo = oApp.Tr(Me, 129827581562101893, "D.D.T.ricevuto")
                Case "N" : strDescTipo = oApp.Tr(Me, 129827581555851813, "Nota Accr. emessa")
                Case "S" : strDescTipo = oApp.Tr(Me, 129827581575227061, "Fatt.Ric.Fisc.Em.")
                Case "T" : strDescTipo = oApp.Tr(Me, 129827581568195721, "Carico da produz.")
                Case "U" : strDescTipo = oApp.Tr(Me, 129827581606164957, "Scarico a produz.")
                Case "W" : strDescTipo = oApp.Tr(Me, 129827581594914813, "Nota di prelievo")
                Case "Z" : strDescTipo = oApp.Tr(Me, 129827581601008641, "Bolla mov. interna")
            End Select
            If IsBis() Then
                ' Example: tipork B, number 125 and series "A" give "DDT emesso n°125/A". A series
                ' made only of blanks adds no suffix.
                lbLinea1.Text = strDescTipo & " n°" & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie))
            Else
                Invoke(oSetControlText, lbLinea1, strDescTipo & " n°" & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie)))
            End If
            ' strDescCF is used after this call, so ValCodiceDb returns the account description of
            ' tm_conto through it.
            oMenu.ValCodiceDb(NTSCStr(dttDoc.Rows(0)("tm_conto")), strDitta, "ANAGRA", "N", strDescCF)
            ' Keeps at most 15 characters of the name so that the total still fits on the second
            ' line.
            If strDescCF.Length > 15 Then strDescCF = strDescCF.Substring(0, 15)
            If IsBis() Then
                ' The total is formatted with oApp.FormatImporti and follows "Tot: ".
                lbLinea2.Text = strDescCF & " " & oApp.Tr(Me, 130392756739179684, "Tot: ") & NTSCDec(dttDoc.Rows(0)("tm_totdoc")).ToString(oApp.FormatImporti)
            Else
                Invoke(oSetControlText, lbLinea2, strDescCF & " " & oApp.Tr(Me, 129827597983257361, "Tot: ") & NTSCDec(dttDoc.Rows(0)("tm_totdoc")).ToString(oApp.FormatImporti))
            End If
            ' An ObjectDisposedException is silently dropped in these methods. It comes up when
            ' the tile is disposed while the worker thread is still writing labels through Invoke.
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Same layout as CreaDaDoc, but reads the order header into dttOrd. The type description comes
    ''' from the strTipo argument and not from the loaded row.
    ''' </summary>
    Public Overridable Function CreaDaOrd(ByVal strDitta As String, ByVal strTipo As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer) As Boolean
        Try
            Dim strDescCF As String = ""
            Dim strDescTipo As String = ""
            oCleSoci.GetTestord(strDitta, strTipo, lAnno, strSerie, lNum, dttOrd)
            If dttOrd.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            Select Case NTSCStr(strTipo)
                Case "#" : strDescTipo = oApp.Tr(Me, 129827596449594865, "Imp. di commessa")
                Case "$" : strDescTipo = oApp.Tr(Me, 129827596447094737, "Ord.for.aperto")
                Case "H" : strDescTipo = oApp.Tr(Me, 129827596444438351, "Ordine di prod.")
                Case "O" : strDescTipo = oApp.Tr(Me, 129827596410374107, "Ordine fornitore")
                Case "Q" : strDescTipo = oApp.Tr(Me, 129827596441156933, "Preventivo")
                Case "R" : strDescTipo = oApp.Tr(Me, 129827596420062103, "Impegno cliente")
                Case "V" : strDescTipo = oApp.Tr(Me, 129827596437875515, "Imp.cli.aperto")
                Case "X" : strDescTipo = oApp.Tr(Me, 129827596428968809, "Impegno Trasf.")
                Case "Y" : strDescTipo = oApp.Tr(Me, 129827596433187775, "Impegno di prod.")
            End Select
            If IsBis() Then
                lbLinea1.Text = strDescTipo & " n°" & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie))
            Else
                Invoke(oSetControlText, lbLinea1, strDescTipo & " n°" & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie)))
            End If
            oMenu.ValCodiceDb(NTSCStr(dttOrd.Rows(0)("td_conto")), strDitta, "ANAGRA", "N", strDescCF)
            If strDescCF.Length > 15 Then strDescCF = strDescCF.Substring(0, 15)
            If IsBis() Then
                lbLinea2.Text = strDescCF & " " & oApp.Tr(Me, 130392756859860430, "Tot: ") & NTSCDec(dttOrd.Rows(0)("td_totdoc")).ToString(oApp.FormatImporti)
            Else
                Invoke(oSetControlText, lbLinea2, strDescCF & " " & oApp.Tr(Me, 129827598003258001, "Tot: ") & NTSCDec(dttOrd.Rows(0)("td_totdoc")).ToString(oApp.FormatImporti))
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the offer, including its revision, into dttOff. Example: number 12, series "B" and
    ''' revision 2 give "Offerta n° 12/B Rev.2". Unlike documents and orders, there is a space after
    ''' "n°" here.
    ''' </summary>
    Public Overridable Function CreaDaOff(ByVal strDitta As String, ByVal strTipo As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer, ByVal lVers As Integer) As Boolean
        Try
            Dim strDescCF As String = ""
            oCleSoci.GetTestoff(strDitta, strTipo, lAnno, strSerie, lNum, lVers, dttOff)
            If dttOff.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130392756961410330, "Offerta") & " n° " & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie)) & " Rev." & lVers
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 129827598027008761, "Offerta") & " n° " & lNum & NTSCStr(IIf(strSerie.Trim = "", "", "/" & strSerie)) & " Rev." & lVers)
            End If
            oMenu.ValCodiceDb(NTSCStr(dttOff.Rows(0)("td_conto")), strDitta, "ANAGRA", "N", strDescCF)
            If strDescCF.Length > 15 Then strDescCF = strDescCF.Substring(0, 15)
            If IsBis() Then
                lbLinea2.Text = strDescCF & " " & oApp.Tr(Me, 130392757052113360, "Tot: ") & NTSCDec(dttOff.Rows(0)("td_totdoc")).ToString(oApp.FormatImporti)
            Else
                Invoke(oSetControlText, lbLinea2, strDescCF & " " & oApp.Tr(Me, 129827585686685937, "Tot: ") & NTSCDec(dttOff.Rows(0)("td_totdoc")).ToString(oApp.FormatImporti))
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' Looks up the item in ARTICO; the full row goes into dttArt and the description into strDesc.
    ''' The second line shows the description without shortening.
    ''' </summary>
    Public Overridable Function CreaDaArt(ByVal strDitta As String, ByVal strArt As String) As Boolean
        Dim strDesc As String = ""
        Try
            oMenu.ValCodiceDb(strArt, strDitta, "ARTICO", "S", strDesc, dttArt)
            If dttArt.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130392757123626792, "Articolo:") & " " & strArt
                lbLinea2.Text = strDesc
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 130130830666585655, "Articolo:") & " " & strArt)
                Invoke(oSetControlText, lbLinea2, strDesc)
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the account into dttConto. Only accounts of type C (customer) or F (supplier) keep the
    ''' tile; any other type disposes it and returns False.
    ''' </summary>
    Public Overridable Function CreaDaConto(ByVal strDitta As String, ByVal lConto As Integer) As Boolean
        Try
            Dim strDesc As String = ""
            Dim strDescTipoConto As String = ""
            oMenu.ValCodiceDb(NTSCStr(lConto), strDitta, "ANAGRA", "N", strDesc, dttConto)
            If dttConto.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            Select Case NTSCStr(dttConto.Rows(0)("an_tipo"))
                Case "C"
                    strDescTipoConto = oApp.Tr(Me, 129827561305627710, "Cliente:")
                    ' For a customer, the linked lead code is stored. When it is nonzero, the
                    ' lead-related menu items are shown.
                    lClienteLead = oCleSoci.VerificaClienteLead(strDitta, lConto)
                Case "F"
                    strDescTipoConto = oApp.Tr(Me, 129827561315941134, "Fornitore:")
                    ' Reset so that a supplier tile never offers the lead actions.
                    lClienteLead = 0
                Case Else
                    Dispose()
                    Return False
            End Select
            If IsBis() Then
                lbLinea1.Text = strDescTipoConto & " " & lConto
                lbLinea2.Text = strDesc
            Else
                Invoke(oSetControlText, lbLinea1, strDescTipoConto & " " & lConto)
                Invoke(oSetControlText, lbLinea2, strDesc)
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' The lookup key and the label number are taken from oCallParams.dPar1, and the company from
    ''' oParent.DittaCorrente. The lead row goes into dttLead for Apri and the lead menu items.
    ''' </summary>
    Public Overridable Function CreaDaLead(ByVal strDitta As String, ByVal lLead As Integer) As Boolean
        Try
            Dim strDesc As String = ""
            oMenu.ValCodiceDb(NTSCStr(oCallParams.dPar1), oParent.DittaCorrente, "LEADS", "N", strDesc, dttLead)
            If dttLead.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130392757201283210, "Lead:") & " " & oCallParams.dPar1
                lbLinea2.Text = strDesc
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 129827563335085038, "Lead:") & " " & oCallParams.dPar1)
                Invoke(oSetControlText, lbLinea2, strDesc)
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' With IsBis, the first line shows the whole link and the second is cleared. Otherwise the
    ''' first line shows the authority (host and port) and the second the path trimmed of slashes,
    ''' so "/docs/page/" becomes "docs/page". A link that Uri cannot parse throws into GestError. On
    ''' the IsBis path the text is already shown by then, but uriLink is not updated.
    ''' </summary>
    Public Overridable Function CreaDaWeb(ByVal strLink As String) As Boolean
        Try
            If IsBis() Then
                lbLinea1.Text = strLink
                lbLinea2.Text = ""
                uriLink = New Uri(strLink)
            Else
                uriLink = New Uri(strLink)
                Invoke(oSetControlText, lbLinea1, uriLink.Authority)
                Invoke(oSetControlText, lbLinea2, uriLink.AbsolutePath.Trim("/"c))
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Shows the given path on the first line and clears the second.
    ''' </summary>
    Public Overridable Function CreaDaFile(ByVal strLink As String) As Boolean
        Try
            If IsBis() Then
                lbLinea1.Text = strLink
                lbLinea2.Text = ""
            Else
                Invoke(oSetControlText, lbLinea1, strLink)
                Invoke(oSetControlText, lbLinea2, "")
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function CreaDaPNota() As Boolean
        Try
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function CreaDaContratto() As Boolean
        Try
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function CreaDaChiamata() As Boolean
        Try
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function CreaDaDwh() As Boolean
        Try
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Reads the question through the entity. If GetWss fails, the method returns False and keeps
    ''' the tile. If no row comes back, the tile is disposed.
    ''' </summary>
    Public Overridable Function CreaWss(ByVal strDitta As String, ByVal lWss As Integer) As Boolean
        Dim dttRes As DataTable = Nothing
        Dim strStato As String = ""
        Try
            If oCleSoci.GetWss(strDitta, lWss, dttRes) = False Then Return False
            If dttRes.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            ' When an operator name is present, it becomes a prefix such as "Name: " before the
            ' state.
            If NTSCStr(dttRes.Rows(0)("qs_opnomeinc")).Trim <> "" Then strStato = NTSCStr(dttRes.Rows(0)("qs_opnomeinc")) & ": "
            ' A single space means Websupport. Example: a blank operator name and code T give "Da
            ' Testare". Codes not listed leave only the prefix, or an empty line.
            Select Case NTSCStr(dttRes.Rows(0)("qs_tipobug"))
                Case " " : strStato &= oApp.Tr(Me, 130101573928483945, "Websupport")
                Case "Q" : strStato &= oApp.Tr(Me, 130101574014033321, "Da Assegnare")
                Case "C" : strStato &= oApp.Tr(Me, 130101574023556153, "In Sviluppo")
                Case "T" : strStato &= oApp.Tr(Me, 130101574030893417, "Da Testare")
                Case "R" : strStato &= oApp.Tr(Me, 130101574038542905, "Completato")
            End Select
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130392757285068319, "Quesito:") & " " & lWss
                lbLinea2.Text = strStato
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 129827559432803670, "Quesito:") & " " & lWss)
                Invoke(oSetControlText, lbLinea2, strStato)
            End If

            Return True
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the opportunity into dttOppo; the first line shows its number and the second its
    ''' description.
    ''' </summary>
    Public Overridable Function CreaDaOpportun(ByVal strDitta As String, ByVal lOpportun As Integer) As Boolean
        Try
            Dim strDescCF As String = ""
            oMenu.ValCodiceDb(lOpportun.ToString, strDitta, "OPPORTUN", "N", strDescCF, dttOppo)
            If dttOppo.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130542219078978730, "Opportunità") & " n° " & lOpportun
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 130542219058857382, "Opportunità") & " n° " & lOpportun)
            End If
            ' A description longer than 25 characters is cut to 22 and given "...", so a
            ' 30-character name becomes 25 characters long.
            If strDescCF.Length > 25 Then strDescCF = strDescCF.Substring(0, 22) & "..."
            If IsBis() Then
                lbLinea2.Text = strDescCF
            Else
                Invoke(oSetControlText, lbLinea2, strDescCF)
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Same as CreaDaOpportun, but for an activity looked up in CRACT and stored in dttCract. The
    ''' description is shortened the same way, to 22 characters plus "...".
    ''' </summary>
    Public Overridable Function CreaDaAttivit(ByVal strDitta As String, ByVal lAttivit As Integer) As Boolean
        Try
            Dim strDescCF As String = ""
            oMenu.ValCodiceDb(lAttivit.ToString, strDitta, "CRACT", "N", strDescCF, dttCract)
            If dttCract.Rows.Count = 0 Then
                Dispose()
                Return False
            End If
            If IsBis() Then
                lbLinea1.Text = oApp.Tr(Me, 130542218986193856, "Attività") & " n° " & lAttivit
            Else
                Invoke(oSetControlText, lbLinea1, oApp.Tr(Me, 130542219009113050, "Attività") & " n° " & lAttivit)
            End If
            If strDescCF.Length > 25 Then strDescCF = strDescCF.Substring(0, 22) & "..."
            If IsBis() Then
                lbLinea2.Text = strDescCF
            Else
                Invoke(oSetControlText, lbLinea2, strDescCF)
            End If
            Return True
        Catch exdisp As ObjectDisposedException
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Recursively enables dropping and attaches the double-click, drag-enter and mouse handlers to
    ''' the control and its children. That way a click anywhere on the tile acts like a click on the
    ''' tile.
    ''' </summary>
    Public Overridable Function AgganciaEventi(ByVal oControl As Control) As Boolean
        Try
            ' A control whose type name contains "DevExpress" is skipped together with all its
            ' children.
            If oControl.GetType.ToString.IndexOf("DevExpress") > -1 Then Return True
            oControl.AllowDrop = True
            AddHandler oControl.DoubleClick, AddressOf NTSXXGEST_DoubleClick
            AddHandler oControl.DragEnter, AddressOf NTSXXGEST_DragEnter
            AddHandler oControl.MouseDown, AddressOf NTSXXGEST_MouseDown
            AddHandler oControl.MouseUp, AddressOf NTSXXGEST_MouseUp
            AddHandler oControl.MouseMove, AddressOf NTSXXGEST_MouseMove
            ' The recursion goes as deep as the control tree. Each control that is reached gets
            ' each handler once per call.
            For indice As Integer = 0 To oControl.Controls.Count - 1
                AgganciaEventi(oControl.Controls.Item(indice))
            Next
            Return True
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' The setter takes the bar manager from the submenu it is given, so the popup shares that
    ''' item's manager. Nothing clears both.
    ''' </summary>
    Public Overloads Property NTSMenu() As NTSBarSubItem
        Get
            Return mnuOption.NTSSubMenuItem
        End Get
        Set(ByVal Value As NTSBarSubItem)
            mnuOption.NTSSubMenuItem = Value
            If Not Value Is Nothing Then
                mnuOption.Manager = Value.Manager
            Else
                mnuOption.Manager = Nothing
            End If
            ' Gives the popup a default name the first time, when it has none.
            If mnuOption.Name = "" Then mnuOption.Name = "NTSMenu"
        End Set
    End Property

    ''' <summary>
    ''' Attaches the given submenu, adjusts item visibility for the current tile kind and opens the
    ''' popup at the cursor's screen position.
    ''' </summary>
    Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        Me.NTSMenu = tlbToolbar
        If Not mnuOption Is Nothing Then
            VisibilitaMenu()
            mnuOption.ShowPopup(New System.Drawing.Point(Windows.Forms.Cursor.Position.X, Windows.Forms.Cursor.Position.Y))
        End If
    End Sub

    ''' <summary>
    ''' Any button first selects the tile through SetSelected(False), which reloads the labels and
    ''' raises GestSelezionato. Here, on the UI thread, the Invoke calls inside the Crea* methods
    ''' run directly. Left button then shows the item preview, and right button opens the menu.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_MouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)
        Try
            SetSelected(False)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                NTSXXGEST_MouseHover(Me, Nothing)
            End If
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CreaMenuPop()
            End If
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the preview once the cursor moves more than 1 pixel on either axis from where it was
    ''' shown. Example: shown at (400,300) and now at (402,300), the difference of 2 closes it. A
    ''' left-button move also starts dragging the tile.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_MouseMove(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)
        Try
            If Not frmImag Is Nothing Then
                If Math.Abs(lStartX - Windows.Forms.Cursor.Position.X) > 1 Or Math.Abs(lStartY - Windows.Forms.Cursor.Position.Y) > 1 Then
                    frmImag.Hide()
                    frmImag.Dispose()
                    frmImag = Nothing
                End If
            End If
            ' bInDragDrop lets only one drag start per button press. It is cleared on release.
            ' DoDragDrop does not return until the drop ends, and the tile itself is the dragged
            ' data.
            If Not bInDragDrop AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                bInDragDrop = True
                DoDragDrop(Me, DragDropEffects.Move Or DragDropEffects.Link)
                ' After the drop ends, the flag stays set only if the left button is still held.
                ' This holds even if no MouseUp arrives for this control, so a new drag can start
                ' after the button is released.
                bInDragDrop = ((Control.MouseButtons And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left)
            End If
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub NTSXXGEST_MouseUp(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)
        Try
            bInDragDrop = False
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Drops onto the tile or its children are refused. AllowDrop is on only so that this handler
    ''' runs.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            e.Effect = DragDropEffects.None
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking anywhere on the tile does the same as the Apri menu item.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            tlbApri_ItemClick(Me, Nothing)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the record behind the tile in its own form, using row 0 of the table loaded for
    ''' strTipo and the company stored in that row. If the tile was disposed or its table is empty,
    ''' reading Rows(0) throws into GestError.
    ''' </summary>
    Public Overridable Sub tlbApri_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick
        Dim strParam As String = ""
        Try
            Select Case strTipo
                Case "D"
                    ' Example: tipork B, series A and number 125 give "APRI;B;" followed by the
                    ' year padded to 4 digits, then ";A;000000125".
                    strParam = "APRI;" & _
                    NTSCStr(dttDoc.Rows(0)("tm_tipork")) & ";" & NTSCStr(dttDoc.Rows(0)("tm_anno")).PadLeft(4, "0"c) & ";" & _
                    NTSCStr(dttDoc.Rows(0)("tm_serie")) & ";" & NTSCStr(dttDoc.Rows(0)("tm_numdoc")).PadLeft(9, "0"c)
                    oMenu.RunChild("SytaVan", "FRMVEBOLL", "", NTSCStr(dttDoc.Rows(0)("codditt")), "", "BNVEBOLL", Nothing, strParam, False, False)
                Case "O"
                    strParam = "APRI;" & _
                    NTSCStr(dttOrd.Rows(0)("td_tipork")) & ";" & NTSCStr(dttOrd.Rows(0)("td_anno")).PadLeft(4, "0"c) & ";" & _
                    NTSCStr(dttOrd.Rows(0)("td_serie")) & ";" & NTSCStr(dttOrd.Rows(0)("td_numord")).PadLeft(9, "0"c)

                    oMenu.RunChild("SytaVan", "FRMORGSOR", "", NTSCStr(dttOrd.Rows(0)("codditt")), "", "BNORGSOR", Nothing, strParam, False, False)
                Case "G"
                    ' Offers have no type field. The key is the year padded to 4 digits, the
                    ' series, the number padded to 9 and the revision padded to 9.
                    strParam = "APRI;" & _
                    NTSCStr(dttOff.Rows(0)("td_anno")).PadLeft(4, "0"c) & ";" & _
                    NTSCStr(dttOff.Rows(0)("td_serie")) & ";" & NTSCStr(dttOff.Rows(0)("td_numord")).PadLeft(9, "0"c) & ";" & _
                    NTSCStr(dttOff.Rows(0)("td_vers")).PadLeft(9, "0"c)
                    oMenu.RunChild("BSCRGSOF", "CLSCRGSOF", "", NTSCStr(dttOff.Rows(0)("codditt")), "", "BNORGSOR", Nothing, strParam, False, False)
                Case "A"
                    strParam = "APRI;" & NTSCStr(dttArt.Rows(0)("ar_codart"))
                    ' The item type chooses the form: N, V or T each open their own item form, and
                    ' any other value opens nothing.
                    Dim strTipoArt As String = oMenu.GetTipoArticolo(NTSCStr(dttArt.Rows(0)("codditt")), NTSCStr(dttArt.Rows(0)("ar_codart")))
                    If strTipoArt = "N" Then
                        oMenu.RunChild("SytaVan", "FRMMGARTI", "", NTSCStr(dttArt.Rows(0)("codditt")), "", "BNMGARTI", Nothing, strParam, False, False)
                    ElseIf strTipoArt = "V" Then
                        oMenu.RunChild("SytaVan", "FRMMGARTV", "", NTSCStr(dttArt.Rows(0)("codditt")), "", "BNMGARTV", Nothing, strParam, False, False)
                    ElseIf strTipoArt = "T" Then
                        oMenu.RunChild("SytaVan", "FRMTCARTV", "", NTSCStr(dttArt.Rows(0)("codditt")), "", "BNTCARTV", Nothing, strParam, False, False)
                    End If
                Case "C"
                    ' Example: a customer 1001 gives "APRI;C;1001".
                    strParam = "APRI;" & NTSCStr(dttConto.Rows(0)("an_tipo")) & ";" & NTSCStr(dttConto.Rows(0)("an_conto"))
                    oMenu.RunChild("SytaVan", "FRM__CLIE", "", NTSCStr(dttConto.Rows(0)("codditt")), "", "BN__CLIE", Nothing, strParam, False, False)
                Case "L"
                    strParam = "APRI;" & NTSCStr(dttLead.Rows(0)("le_codlead"))
                    oMenu.RunChild("SytaVan", "FRMCRLEAD", "", NTSCStr(dttLead.Rows(0)("codditt")), "", "BNCRLEAD", Nothing, strParam, False, False)
                Case "W"
                    oParent.NTSProcessStart(uriLink.AbsoluteUri, "")
                ' P, T, H and R, and any code not listed in this Select, do nothing.
                Case "P"
                Case "T"
                Case "H"
                Case "R"
                Case "K"
                    ' Opportunities use no "APRI;" prefix. Example: opportunity 57 and lead 3 give
                    ' "000000057;000000003;".
                    strParam = NTSCInt(dttOppo.Rows(0)("op_codoppo")).ToString("000000000") & ";" & NTSCInt(dttOppo.Rows(0)("op_codlead")).ToString("000000000") & ";"
                    oMenu.RunChild("SytaVan", "FRMCROPPO", "", NTSCStr(dttOppo.Rows(0)("codditt")), "", "BNCROPPO", Nothing, strParam, False, False)
                Case "Y"
                    strParam = "APRI;" & NTSCStr(dttCract.Rows(0)("ca_codcrac"))
                    oMenu.RunChild("SytaVan", "FRMCRCRAC", "", NTSCStr(dttCract.Rows(0)("codditt")), "", "BNCRCRAC", Nothing, strParam, False, False)
            End Select
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the tile first and then raises Rimosso, so handlers get a control that is already
    ''' disposed.
    ''' </summary>
    Public Overridable Sub tlbRimuovi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRimuovi.ItemClick
        Try
            Me.Dispose()
            RaiseEvent Rimosso(Me, New NTSEventArgs)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new order prefilled through dPar1 with the tile's account code, in the parent's
    ''' current company. VisibilitaMenu shows this item only for account tiles.
    ''' </summary>
    Public Overridable Sub tlbNuovoOrdine_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdine.ItemClick
        Dim oParams As New CLE__CLDP
        Try
            oParams.dPar1 = NTSCInt(dttConto.Rows(0)("an_conto"))
            oMenu.RunChild("SytaVan", "FRMORGSOR", "", oParent.DittaCorrente, "", "BNORGSOR", oParams, "", False, False)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the new-order item, but opens a new document for the tile's account.
    ''' </summary>
    Public Overridable Sub tlbNuovoDoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDocu.ItemClick
        Dim oParams As New CLE__CLDP
        Try
            oParams.dPar1 = NTSCInt(dttConto.Rows(0)("an_conto"))
            oMenu.RunChild("SytaVan", "FRMVEBOLL", "", oParent.DittaCorrente, "", "BNVEBOLL", oParams, "", False, False)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' A nonzero lClienteLead (a customer linked to a lead) is used in place of the lead row.
    ''' VisibilitaMenu shows this item for lead tiles or when lClienteLead is nonzero.
    ''' </summary>
    Public Overridable Sub tlbNuovaOff_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOfferta.ItemClick
        Dim oParams As New CLE__CLDP
        Try
            If lClienteLead = 0 Then
                oParams.dPar1 = NTSCInt(dttLead.Rows(0)("le_codlead"))
            Else
                oParams.dPar1 = lClienteLead
            End If
            oMenu.RunChild("SytaVan", "FRMCRGSOF", "", oParent.DittaCorrente, "", "BNCRGSOF", oParams, "", False, False)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbAttivita_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAttivita.ItemClick
        Dim lLead As Integer
        Dim oParams As New CLE__CLDP
        Try
            If lClienteLead = 0 Then
                lLead = NTSCInt(dttLead.Rows(0)("le_codlead"))
            Else
                lLead = lClienteLead
            End If
            ' Parameter layout: nine zeros, the lead padded to 9, nine zeros, today as ddMMyyyy,
            ' then "0000;". Example: lead 42 gives "000000000;000000042;000000000;" followed by
            ' today's date and ";0000;".
            oParams.strParam = 0.ToString("000000000") & ";" & lLead.ToString.PadLeft(9, "0"c) & _
                ";" & "0".PadLeft(9, "0"c) & ";" & Now.Day.ToString("00") & Now.Month.ToString("00") & Now.Year & ";0000;"
            oMenu.RunChild("SytaVan", "FRMCRCRAC", "", oParent.DittaCorrente, "", "BNCRCRAC", oParams, "", False, False)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the history form for the lead, taken from lClienteLead when it is nonzero and
    ''' otherwise from the lead row, with dPar2 set to 0.
    ''' </summary>
    Public Overridable Sub tlbCronologia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCronologia.ItemClick
        Dim oParams As New CLE__CLDP
        Try
            If lClienteLead = 0 Then
                oParams.dPar1 = NTSCInt(dttLead.Rows(0)("le_codlead"))
            Else
                oParams.dPar1 = lClienteLead
            End If
            oParams.dPar2 = 0
            oMenu.RunChild("SytaVan", "FRMCRCRON", "", oParent.DittaCorrente, "", "BNCRCRON", oParams, "", False, True)
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' With True, restores the normal background. With False, highlights the labels, reloads the
    ''' data and raises GestSelezionato. bDisableSelection makes both cases do nothing and return
    ''' True.
    ''' </summary>
    Public Overridable Function SetSelected(ByVal bForceDeSelect As Boolean) As Boolean
        Try
            If bDisableSelection Then Return True
            If bForceDeSelect Then
                lbLinea1.BackColor = oMenu.oSocialColorBackAlt
                lbLinea2.BackColor = oMenu.oSocialColorBackAlt
            Else
                lbLinea1.BackColor = Color.FromArgb(255, 100, 111, 150)
                lbLinea2.BackColor = Color.FromArgb(255, 100, 111, 150)
                AggiornaDati()
                RaiseEvent GestSelezionato(Me, New NTSEventArgs)
            End If
            Return True
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' If the loading thread still exists when the tile is disposed, it is stopped and cleared.
    ''' Errors here are ignored.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not oIstanza Is Nothing Then
                oIstanza.Abort()
                oIstanza = Nothing
            End If
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fires for lbLinea1 hover, and is also called on a left-button MouseDown. For item tiles that
    ''' have an ar_gif2 image name, it replaces any open preview with a new one showing the file
    ''' from the images folder. The preview is anchored at the bottom centre of the tile in screen
    ''' coordinates, and the cursor position is saved for MouseMove.
    ''' </summary>
    Public Overridable Sub NTSXXGEST_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbLinea1.MouseHover
        Try
            If strTipo = "A" Then
                If NTSCStr(dttArt.Rows(0)("ar_gif2")).Trim <> "" Then
                    If Not frmImag Is Nothing Then
                        frmImag.Hide()
                        frmImag.Dispose()
                        frmImag = Nothing
                    End If
                    frmImag = New BNXXIMAG
                    frmImag.Init(oApp)
                    frmImag.SettaImage(oMenu.getImagesDir & "\" & NTSCStr(dttArt.Rows(0)("ar_gif2")), Me.PointToScreen(New Point(NTSCInt(Me.Width / 2), Me.Height)))
                    lStartX = Windows.Forms.Cursor.Position.X
                    lStartY = Windows.Forms.Cursor.Position.Y
                End If
            End If
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the menu on first use and shows it at the cursor. Later calls reuse the same items.
    ''' </summary>
    Public Overridable Function CreaMenuPop() As Boolean
        Dim dttServizi As New DataTable
        Try
            InizializzaComponentiMenu()
            ' Visualizza menu contestuale
            NTSShowContextMenuFile(tlbGest)
            Return True
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Creates the bar manager, a hidden bar and the menu items the first time only; a non-null
    ''' tlbGest means they already exist. The tree is Gest, then Apri, Nuovo (Ordine, Documento,
    ''' Offerta, Attività), Rimuovi and Cronologia. Because the click handlers use Handles, each new
    ''' item has to be assigned to its field so that its handler is attached.
    ''' </summary>
    Public Overridable Sub InizializzaComponentiMenu()
        Try
            If Not tlbGest Is Nothing Then Exit Sub
            Me.NtsBarManager1 = New SytaVan.NTSBarManager
            Me.NtsBar1 = New SytaVan.NTSBar
            Me.tlbGest = New SytaVan.NTSBarSubItem
            Me.tlbApri = New SytaVan.NTSBarButtonItem
            Me.tlbNuovo = New SytaVan.NTSBarSubItem
            Me.tlbOrdine = New SytaVan.NTSBarButtonItem
            Me.tlbDocu = New SytaVan.NTSBarButtonItem
            Me.tlbOfferta = New SytaVan.NTSBarButtonItem
            Me.tlbRimuovi = New SytaVan.NTSBarButtonItem
            Me.tlbAttivita = New SytaVan.NTSBarButtonItem
            Me.tlbCronologia = New SytaVan.NTSBarButtonItem
            ' BeginInit and EndInit bracket the setup so the manager applies all settings
            ' together.
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.NtsBarManager1.AllowCustomization = False
            Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
            ' Binds the manager to this control so the popup can use its items.
            Me.NtsBarManager1.Form = Me
            Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbGest, Me.tlbRimuovi, Me.tlbApri, Me.tlbNuovo, Me.tlbOrdine, Me.tlbDocu, Me.tlbOfferta, Me.tlbAttivita, Me.tlbCronologia})
            Me.NtsBarManager1.MaxItemId = 40
            '
            'NtsBar1
            '
            Me.NtsBar1.BarName = "tlbMain"
            Me.NtsBar1.DockCol = 0
            Me.NtsBar1.DockRow = 0
            Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGest)})
            Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
            Me.NtsBar1.OptionsBar.DisableClose = True
            Me.NtsBar1.OptionsBar.DrawDragBorder = False
            Me.NtsBar1.OptionsBar.UseWholeRow = True
            Me.NtsBar1.Text = "tlbMain"
            ' The bar itself stays hidden; its items are reached only through the popup.
            Me.NtsBar1.Visible = False
            '
            'tlbGest
            '
            Me.tlbGest.Caption = "Gest"
            Me.tlbGest.Id = 0
            Me.tlbGest.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRimuovi), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCronologia)})
            Me.tlbGest.Name = "tlbGest"
            '
            'tlbApri
            '
            Me.tlbApri.Caption = "Apri"
            Me.tlbApri.Id = 34
            Me.tlbApri.Name = "tlbApri"
            '
            'tlbNuovo
            '
            Me.tlbNuovo.Caption = "Nuovo"
            Me.tlbNuovo.Id = 36
            Me.tlbNuovo.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdine), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDocu), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOfferta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAttivita)})
            Me.tlbNuovo.Name = "tlbNuovo"
            '
            'tlbOrdine
            '
            Me.tlbOrdine.Caption = "Ordine"
            Me.tlbOrdine.Id = 37
            Me.tlbOrdine.Name = "tlbOrdine"
            '
            'tlbDocu
            '
            Me.tlbDocu.Caption = "Documento"
            Me.tlbDocu.Id = 38
            Me.tlbDocu.Name = "tlbDocu"
            '
            'tlbOfferta
            '
            Me.tlbOfferta.Caption = "Offerta"
            Me.tlbOfferta.Id = 39
            Me.tlbOfferta.Name = "tlbOfferta"
            '
            'tlbAttivita
            '
            Me.tlbAttivita.Caption = "Attività"
            Me.tlbAttivita.Id = 39
            Me.tlbAttivita.Name = "tlbAttivita"
            '
            'tlbCronologia
            '
            Me.tlbCronologia.Caption = "Cronologia"
            Me.tlbCronologia.Id = 39
            Me.tlbCronologia.Name = "tlbCronologia"
            '
            'tlbRimuovi
            '
            Me.tlbRimuovi.Caption = "Rimuovi"
            Me.tlbRimuovi.Id = 1
            Me.tlbRimuovi.Name = "tlbRimuovi"
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets item visibility from the tile kind just before the popup opens. Example: a customer
    ''' tile with a linked lead shows Apri, Nuovo, Ordine, Documento, Offerta, Attività and
    ''' Cronologia. A supplier tile shows Apri, Nuovo, Ordine and Documento. Rimuovi is hidden when
    ''' oCallParams.bPar2 is True.
    ''' </summary>
    Public Sub VisibilitaMenu()
        Try
            ' Returns if the menu has not been built yet.
            If tlbGest Is Nothing Then Exit Sub
            tlbGest.Visible = True
            tlbApri.Visible = True
            tlbNuovo.Visible = strTipo = "C" OrElse strTipo = "L"
            tlbOrdine.Visible = strTipo = "C"
            tlbDocu.Visible = strTipo = "C"
            tlbOfferta.Visible = strTipo = "L" Or Not (lClienteLead = 0)
            tlbAttivita.Visible = strTipo = "L" Or Not (lClienteLead = 0)
            tlbCronologia.Visible = strTipo = "L" Or Not (lClienteLead = 0)
            tlbRimuovi.Visible = oCallParams.bPar2 = False
        Catch exc As Exception
            CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
