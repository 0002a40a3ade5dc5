Imports SytaVan.CLN__STD

''' <summary>
''' Picks a document ("D"), an order ("O") or an offer ("G", with its revision) to link to a post:
''' strPar1 of the parameters says which. Conferma accepts only a record that exists, and writes
''' back the record's own key values, which the caller reads from the fields after bOk.
''' </summary>
Partial Public Class FRMXXSELD
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity that runs the record lookups in Conferma; InitEntity must set it before Conferma is
    ''' clicked, because every branch of cmdConferma_Click calls through it.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Caller's parameters: strPar1 picks the mode and is read by Init, CaricaCombo and
    ''' cmdConferma_Click, so it must be set before Init runs.
    ''' </summary>
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Stays False unless Conferma finds a matching record; Annulla sets it back to False, so the
    ''' caller reads the fields only when it is True.
    ''' </summary>
    Public bOk As Boolean = False

    ''' <summary>
    ''' Returns False when any step throws, after GestError has reported the exception, so the
    ''' caller can skip showing the form.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Try
            oMenu = Menu
            oApp = oMenu.App
            oCallParams = Param
            ' An empty company code falls back to the application's current company.
            If Ditta <> "" Then
                DittaCorrente = Ditta
            Else
                DittaCorrente = oApp.Ditta
            End If

            InitializeComponent()
            ' The designer size becomes the minimum, so the user can't shrink the form below its
            ' layout.
            MinimumSize = Size

            ' CaricaCombo reads oCallParams.strPar1 and fills cbTipo, so it must follow both the
            ' parameter assignment and InitializeComponent.
            CaricaCombo()
            If oCallParams.strPar1 = "G" Then Text = "SELEZIONA OFFERTA"
            If oCallParams.strPar1 = "O" Then Text = "SELEZIONA ORDINE"
            ' The revision belongs to offers only.
            lbRevisione.Visible = (oCallParams.strPar1 = "G")
            edRevisione.Visible = (oCallParams.strPar1 = "G")
            ' Default key: current year, a single-space series, number 0 and revision 0, shown
            ' until the user types a real key.
            edAnno.Text = Now.Year.ToString
            edSerie.Text = " "
            edNumero.Text = "0"
            edRevisione.Text = "0"
            Return True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    Public Overridable Sub InitEntity(ByVal cleSoci As CLEXXSOCI)
        Try
            oCleSoci = cleSoci
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub InitControls()
        ' The begin and end calls bracket the try block, so the end call still runs when a control
        ' setup throws and the error is only reported.
        InitControlsBeginEndInit(Me, False)
        Try
            cbTipo.NTSSetParam(oApp.Tr(Me, 130500000000000001, "Tipo"))
            ' Year takes four digits in the range 1900 to 2099.
            edAnno.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000002, "Anno"), "0", 4, 1900, 2099)
            edSerie.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000003, "Serie"), SerieMaxLen)
            ' Number takes up to nine digits, 0 to 999999999; revision below allows up to 9999.
            edNumero.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000004, "Numero"), "0", 9, 0, 999999999)
            edRevisione.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000005, "Revisione"), "0", 4, 0, 9999)
            ' Runs the form's script hook after the built-in settings, so a script can override
            ' them.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>The type codes of documents, orders or the offer, as the tiles caption them.</summary>
    Public Overridable Sub CaricaCombo()
        ' Two-column table: "cod" is the stored type code, "val" the translated caption shown in
        ' the combo.
        Dim dttTipo As New DataTable
        dttTipo.Columns.Add("cod", GetType(String))
        dttTipo.Columns.Add("val", GetType(String))
        ' Any strPar1 other than "G" or "O", empty included, falls to the document list.
        Select Case oCallParams.strPar1
            Case "G"
                dttTipo.Rows.Add("!", oApp.Tr(Me, 130500000000000010, "Offerta"))
            Case "O"
                dttTipo.Rows.Add("R", oApp.Tr(Me, 130500000000000011, "Impegno cliente"))
                dttTipo.Rows.Add("O", oApp.Tr(Me, 130500000000000012, "Ordine fornitore"))
                dttTipo.Rows.Add("H", oApp.Tr(Me, 130500000000000013, "Ordine di produzione"))
                dttTipo.Rows.Add("Q", oApp.Tr(Me, 130500000000000014, "Preventivo"))
                dttTipo.Rows.Add("V", oApp.Tr(Me, 130500000000000015, "Impegno cliente aperto"))
                dttTipo.Rows.Add("$", oApp.Tr(Me, 130500000000000016, "Ordine fornitore aperto"))
                dttTipo.Rows.Add("#", oApp.Tr(Me, 130500000000000017, "Impegno di commessa"))
                dttTipo.Rows.Add("X", oApp.Tr(Me, 130500000000000018, "Impegno trasferimento"))
                dttTipo.Rows.Add("Y", oApp.Tr(Me, 130500000000000019, "Impegno di produzione"))
            Case Else
                dttTipo.Rows.Add("A", oApp.Tr(Me, 130500000000000020, "Fatt. imm. emessa"))
                dttTipo.Rows.Add("B", oApp.Tr(Me, 130500000000000021, "DDT emesso"))
                dttTipo.Rows.Add("C", oApp.Tr(Me, 130500000000000022, "Corrispettivo"))
                dttTipo.Rows.Add("D", oApp.Tr(Me, 130500000000000023, "Fatt. diff. emessa"))
                dttTipo.Rows.Add("E", oApp.Tr(Me, 130500000000000024, "Nota di addebito"))
                dttTipo.Rows.Add("F", oApp.Tr(Me, 130500000000000025, "Ric. fiscale emessa"))
                dttTipo.Rows.Add("I", oApp.Tr(Me, 130500000000000026, "Riemissione ric. fiscali"))
                dttTipo.Rows.Add("J", oApp.Tr(Me, 130500000000000027, "Nota accr. ricevuta"))
                dttTipo.Rows.Add("K", oApp.Tr(Me, 130500000000000028, "Fatt. diff. ricevuta"))
                dttTipo.Rows.Add("L", oApp.Tr(Me, 130500000000000029, "Fatt. imm. ricevuta"))
                dttTipo.Rows.Add("M", oApp.Tr(Me, 130500000000000030, "DDT ricevuto"))
                dttTipo.Rows.Add("N", oApp.Tr(Me, 130500000000000031, "Nota accr. emessa"))
                dttTipo.Rows.Add("P", oApp.Tr(Me, 130500000000000032, "Fatt. ric. fisc. differita"))
                dttTipo.Rows.Add("S", oApp.Tr(Me, 130500000000000033, "Fatt. ric. fisc. emessa"))
                dttTipo.Rows.Add("T", oApp.Tr(Me, 130500000000000034, "Carico da produzione"))
                dttTipo.Rows.Add("U", oApp.Tr(Me, 130500000000000035, "Scarico a produzione"))
                dttTipo.Rows.Add("W", oApp.Tr(Me, 130500000000000036, "Nota di prelievo"))
                dttTipo.Rows.Add("Z", oApp.Tr(Me, 130500000000000037, "Bolla mov. interna"))
        End Select
        ' Marks every added row as unchanged before the table is bound.
        dttTipo.AcceptChanges()
        cbTipo.DataSource = dttTipo
        cbTipo.ValueMember = "cod"
        cbTipo.DisplayMember = "val"
        ' With one row the choice is fixed: "G" gives only the "!" row, so the combo is disabled,
        ' while "O" gives nine rows and stays enabled.
        cbTipo.Enabled = dttTipo.Rows.Count > 1
    End Sub

    Public Overridable Sub FRMXXSELD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Dim dtt As DataTable = Nothing
        Try
            ' Each lookup takes the combo's code with year, series and number converted from the
            ' edit texts; only the offer lookup also takes the revision.
            Select Case oCallParams.strPar1
                Case "G"
                    oCleSoci.GetTestoff(DittaCorrente, NTSCStr(cbTipo.SelectedValue), NTSCInt(edAnno.Text), edSerie.Text, NTSCInt(edNumero.Text), NTSCInt(edRevisione.Text), dtt)
                Case "O"
                    oCleSoci.GetTestord(DittaCorrente, NTSCStr(cbTipo.SelectedValue), NTSCInt(edAnno.Text), edSerie.Text, NTSCInt(edNumero.Text), dtt)
                Case Else
                    oCleSoci.GetTestmag(DittaCorrente, NTSCStr(cbTipo.SelectedValue), NTSCInt(edAnno.Text), edSerie.Text, NTSCInt(edNumero.Text), dtt)
            End Select
            ' A failed query has already been reported by the entity.
            If dtt Is Nothing Then Exit Sub
            ' An empty table means no record has that key, so the form stays open with bOk still
            ' False.
            If dtt.Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130500000000000040, "Il documento indicato non esiste."))
                Exit Sub
            End If
            ' The record's own series (blank in the ERP) is what the link stores.
            edSerie.Text = NTSCStr(dtt.Rows(0)(If(dtt.Columns.Contains("tm_serie"), "tm_serie", "td_serie")))
            ' Set only after the series has been written back, so a caller reading the fields
            ' after bOk sees the record's own series.
            bOk = True
            Close()
        Catch ex As Exception
            ' An exception here leaves the form open and bOk as it was.
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            bOk = False
            Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
