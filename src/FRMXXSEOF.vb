Imports SytaVan.CLN__STD

''' <summary>
''' Offer picker of the post filter (F5 with attachment type "!"): year, series, number and
''' revision of an existing offer. On Conferma it answers in the parameters: bPar1 = True,
''' strPar5 year, strPar2 series, strPar3 number, strPar4 revision.
''' </summary>
Partial Public Class FRMXXSEOF
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity that runs the offer lookup; InitEntity must set it before Conferma is clicked.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Returns False when any step throws, after the error has been reported.
    ''' </summary>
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
            MinimumSize = Size

            ' Cleared at start, so closing the form in any way other than a successful Conferma
            ' leaves it False.
            oCallParams.bPar1 = False
            ' Default key: current year, single-space series, number 0, revision 0.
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
            ' Entity events go to GestisciEventiEntity for as long as this form holds the entity.
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)
        Try
            edAnno.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000102, "Anno"), "0", 4, 1900, 2099)
            edSerie.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000103, "Serie"), SerieMaxLen)
            edNumero.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000104, "Numero"), "0", 9, 0, 999999999)
            edRevisione.NTSSetParam(oMenu, oApp.Tr(Me, 130500000000000105, "Revisione"), "0", 4, 0, 9999)
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub FRMXXSEOF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Dim dtt As DataTable = Nothing
        Try
            ' The type is always "!", as the form has no type combo; a False return ends the click
            ' with bPar1 still False.
            If Not oCleSoci.GetTestoff(DittaCorrente, "!", NTSCInt(edAnno.Text), edSerie.Text, NTSCInt(edNumero.Text), NTSCInt(edRevisione.Text), dtt) Then Exit Sub
            ' No matching offer: the form stays open so the user can correct the key.
            If dtt.Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130500000000000140, "L'offerta indicata non esiste."))
                Exit Sub
            End If
            ' The answers come from the found row rather than the typed text, so the caller
            ' receives the offer's own stored year, series, number and revision, each converted to
            ' a string.
            With dtt.Rows(0)
                oCallParams.strPar5 = NTSCStr(.Item("td_anno"))
                oCallParams.strPar2 = NTSCStr(.Item("td_serie"))
                oCallParams.strPar3 = NTSCStr(.Item("td_numord"))
                oCallParams.strPar4 = NTSCStr(.Item("td_vers"))
            End With
            ' Set after all four strings are written, so a True flag always comes with a complete
            ' key.
            oCallParams.bPar1 = True
            Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Clearing the flag here covers a Conferma that failed earlier without closing the
            ' form.
            oCallParams.bPar1 = False
            Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
