Imports SytaVan.CLN__STD

''' <summary>
''' Order picker of the post filter (F5 with an order type): strPar1 order type, strPar2 series
''' and strPar3 year come in; the year stays the caller's. On Conferma of an existing order it
''' answers bPar1 = True, strPar2 series and strPar4 number.
''' </summary>
Partial Public Class FRMXXSEOR
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity set by InitEntity. cmdConferma_Click looks the order up through it, so InitEntity
    ''' must run before the user can confirm.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' The caller's own parameter object. Results are written into it in place, so the caller reads
    ''' them after the form closes.
    ''' </summary>
    Public oCallParams As CLE__CLDP

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Try
            oMenu = Menu
            oApp = oMenu.App
            oCallParams = Param
            If Ditta <> "" Then
                DittaCorrente = Ditta
            Else
                DittaCorrente = oApp.Ditta
            End If

            InitializeComponent()
            ' Taken after InitializeComponent, so the form cannot shrink below its designer size.
            MinimumSize = Size

            ' Cleared first, so any close other than a successful Conferma leaves the caller with
            ' False.
            oCallParams.bPar1 = False
            edTipo.Text = oCallParams.strPar1
            ' A year that converts to 0, for example an empty strPar3, falls back to the current
            ' year.
            edAnno.Text = NTSCStr(IIf(NTSCInt(oCallParams.strPar3) = 0, Now.Year, NTSCInt(oCallParams.strPar3)))
            ' An empty series is shown as a single space, and that space is what the lookup later
            ' receives.
            edSerie.Text = NTSCStr(IIf(oCallParams.strPar2 = "", " ", oCallParams.strPar2))
            edNumero.Text = "0"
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
        ' The matching end call sits outside the Try, so it still runs after an error is reported.
        InitControlsBeginEndInit(Me, False)
        Try
            edSerie.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000203, "Serie"), SerieMaxLen)
            edNumero.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000204, "Numero"), "0", 9, 0, 999999999)
            ' Type and year are the filter's: shown, not changed here.
            edTipo.Enabled = False
            edAnno.Enabled = False
            ' Runs after the defaults above, so a script sees and can change them.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub FRMXXSEOR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Dim dtt As DataTable = Nothing
        Try
            ' A False result exits without a message and keeps the form open. The year comes from
            ' the disabled edAnno, so it is always the caller's.
            If Not oCleSoci.GetTestord(DittaCorrente, oCallParams.strPar1, NTSCInt(edAnno.Text), edSerie.Text, NTSCInt(edNumero.Text), dtt) Then Exit Sub
            If dtt.Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130500000000000240, "L'ordine indicato non esiste."))
                Exit Sub
            End If
            ' Series and number are read from the found row, not from the typed text, so the
            ' caller gets the stored values.
            oCallParams.strPar2 = NTSCStr(dtt.Rows(0)("td_serie"))
            oCallParams.strPar4 = NTSCStr(dtt.Rows(0)("td_numord"))
            oCallParams.bPar1 = True
            ' Closes only after every result has been written.
            Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Resets the flag again, so Annulla still answers False after a Conferma that set it
            ' and then failed before Close.
            oCallParams.bPar1 = False
            Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
