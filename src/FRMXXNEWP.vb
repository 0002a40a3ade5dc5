' A child form for composing a new message through the ceNewt control, using an entity loaded at
' run time. Init must run before the form loads: it stores the menu, application and caller
' parameters, chooses the company, builds the controls and creates and initialises oCleSoci. Load
' then reads oCallParams to fill ceNewt with a file, recipients, linked records and RTF text.
' Depending on the flags, Load either sends or cancels on its own, or leaves the form read-only.
' Cancelling in ceNewt raises AnnullaTopic, which closes the form.
Partial Public Class FRMXXNEWP
    Inherits FRM__CHIL

    ''' <summary>
    ''' Caller parameters read in Load: strPar1 is a file, ctlPar1 and ctlPar2 are source rows,
    ''' strPar2 holds recipients separated by pipes, strPar3 is RTF, bPar1 is the auto-send flag and
    ''' strOpen sets read-only. strPar4 and bPar2 go to GetOperatConto, and Load writes bPar5.
    ''' </summary>
    Public oCallParams As CLE__CLDP

#Region " Variabili "
    ''' <summary>
    ''' Stays Nothing until Init creates it, so Load depends on a successful Init.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
#End Region
#Region " Init e Load Form"

    ''' <summary>
    ''' Returns False when the entity cannot be created (after showing the error) or when its Init
    ''' fails, and the form should not be shown then. An empty Ditta falls back to oApp.Ditta.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        ' These are assigned first because every later step reads oApp or oMenu.
        oMenu = Menu : oApp = oMenu.App : oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        GctlTipoDoc = ""

        ' The controls are created here and not in the constructor, so ceNewt exists only after
        ' Init.
        Me.InitializeComponent()

        ' Reimposto la MinimumSize negli eventuali ereditati
        Me.MinimumSize = Me.Size

        Dim strMsgErr As String = ""
        Dim obj As Object = Nothing
        ' Creates the object named "BEXXSOCI" from "BNXXSOCI" in the server and net directories,
        ' and returns it through obj and any error text through strMsgErr.
        Dim bRet = NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", obj, strMsgErr)
        If Not bRet Then
            oApp.MsgBoxErr(Me.Tr("ERRORE in fase di creazione Entity:" & vbCrLf & "|" & strMsgErr & "|"))
            Return False
        Else
            oCleSoci = CType(obj, CLEXXSOCI)
        End If
        ' Vede se la gestione è in remoting
        bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)
        ' The handler is attached before oCleSoci.Init, so any remote event raised during Init
        ' already reaches GestisciEventiEntity.
        AddHandler CType(oCleSoci, CLE__BASN).RemoteEvent, AddressOf Me.GestisciEventiEntity
        If Not oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, "TABPAGA", bRemoting, strRemoteServer, strRemotePort) Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Any exception is passed to GestError, so a failure partway leaves ceNewt partly filled.
    ''' </summary>
    Public Overridable Sub FRMXXNEWP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strErrore As String
        Dim iRow As DataRow, dt As New DataTable
        Dim i As Integer, strTemp As String

        Try

            ' ceNewt receives a new empty CLE__CLDP, not oCallParams.
            ceNewt.NTSSetParam(oMenu, "", "BN__MENU", New CLE__CLDP)
            AddHandler ceNewt.AnnullaTopic, AddressOf Me.AnnullaNuovoTopic
            ceNewt.Dock = DockStyle.Fill

            If oCallParams.strPar1 <> "" Then
                ceNewt.AggiungiFile(oCallParams.strPar1 _
                                , "")
            End If
            ' ctlPar1 must be a DataRow or Nothing, because another type makes CType throw into
            ' the Catch. For example, a row with conto 1000 adds every og_coperat that
            ' GetOperatConto returns for 1000 as a recipient.
            iRow = CType(oCallParams.ctlPar1, DataRow)
            If Not iRow Is Nothing Then
                oCleSoci.GetOperatConto(NTSCInt(iRow.Item("conto")), oCallParams.strPar4, oCallParams.bPar2, dt)
                For i = 0 To dt.Rows.Count - 1
                    ceNewt.AggiungiUtente(NTSCStr(dt.Rows(i).Item("og_coperat")))
                Next

                ' The tipork code chooses the attach method and uses DittaCorrente as the company.
                ' A code that is not listed attaches nothing, and only "!" also passes td_vers.
                Select Case NTSCStr(iRow.Item("tipork"))
                    Case "(", "£", "A", "B", "C", "D", "E", "F", "I", "J", "K", "L", "M", "N", "P", "S", "T", "U", "Z" 'mdoc__
                        ceNewt.AggiungiDoc(DittaCorrente, NTSCStr(iRow.Item("tipork")) _
                                        , NTSCInt(iRow.Item("anno")) _
                                        , NTSCStr(iRow.Item("serie")) _
                                        , NTSCInt(iRow.Item("numero")))
                    Case "#", "$", "H", "O", "Q", "R", "V", "X", "Y" 'mord__
                        ceNewt.AggiungiOrd(DittaCorrente, NTSCStr(iRow.Item("tipork")) _
                                        , NTSCInt(iRow.Item("anno")) _
                                        , NTSCStr(iRow.Item("serie")) _
                                        , NTSCInt(iRow.Item("numero")))

                    Case "!" 'moff__
                        ceNewt.AggiungiOff(DittaCorrente, NTSCStr(iRow.Item("tipork")) _
                                        , NTSCInt(iRow.Item("anno")) _
                                        , NTSCStr(iRow.Item("serie")) _
                                        , NTSCInt(iRow.Item("numero")) _
                                        , NTSCInt(iRow.Item("td_vers")))
                End Select
            End If
            ' This row names its own company in codditt, and spd_tipo chooses the record kind. "G"
            ' also passes spd_vers, while "L", "Y" and "K" all use spd_int1.
            iRow = CType(oCallParams.ctlPar2, DataRow)
            If Not iRow Is Nothing Then
                Select Case NTSCStr(iRow.Item("spd_tipo"))
                    Case "D"
                        ceNewt.AggiungiDoc(NTSCStr(iRow.Item("codditt")), NTSCStr(iRow.Item("spd_tipork")) _
                                        , NTSCInt(iRow.Item("spd_anno")) _
                                        , NTSCStr(iRow.Item("spd_serie")) _
                                        , NTSCInt(iRow.Item("spd_numdoc")))
                    Case "O"
                        ceNewt.AggiungiOrd(NTSCStr(iRow.Item("codditt")), NTSCStr(iRow.Item("spd_tipork")) _
                                        , NTSCInt(iRow.Item("spd_anno")) _
                                        , NTSCStr(iRow.Item("spd_serie")) _
                                        , NTSCInt(iRow.Item("spd_numdoc")))

                    Case "G"
                        ceNewt.AggiungiOff(NTSCStr(iRow.Item("codditt")), NTSCStr(iRow.Item("spd_tipork")) _
                                        , NTSCInt(iRow.Item("spd_anno")) _
                                        , NTSCStr(iRow.Item("spd_serie")) _
                                        , NTSCInt(iRow.Item("spd_numdoc")) _
                                        , NTSCInt(iRow.Item("spd_vers")))
                    Case "C"
                        ceNewt.AggiungiConto(NTSCStr(iRow.Item("codditt")) _
                                         , NTSCInt(iRow.Item("spd_conto")))
                    Case "A"
                        ceNewt.AggiungiArt(NTSCStr(iRow.Item("codditt")) _
                                         , NTSCStr(iRow.Item("spd_codart")))
                    Case "L"
                        ceNewt.AggiungiLead(NTSCStr(iRow.Item("codditt")) _
                                         , NTSCInt(iRow.Item("spd_int1")))
                    Case "Y"
                        ceNewt.AggiungiAttivit(NTSCStr(iRow.Item("codditt")) _
                                         , NTSCInt(iRow.Item("spd_int1")))
                    Case "K"
                        ceNewt.AggiungiOpportun(NTSCStr(iRow.Item("codditt")) _
                                         , NTSCInt(iRow.Item("spd_int1")))
                End Select

            End If
            If oCallParams.strPar2 <> "" Then
                ' For example, "ABC| DEF||" gives "ABC" and " DEF", which is trimmed to "DEF", and
                ' the empty entries are dropped.
                For Each strTemp In oCallParams.strPar2.Split(New [String]() {"|"}, System.StringSplitOptions.RemoveEmptyEntries)
                    ceNewt.AggiungiUtente(strTemp.Trim)
                Next
            End If
            ' The RTF replaces the current selection in the message box.
            ceNewt.edMessaggio.SelectedRtf = oCallParams.strPar3

            ' Rules and default values are applied after all content is added and before any
            ' automatic send.
            Call GctlSetRoules()

            'imposto valori di default
            Call GctlApplicaDefaultValue(False)

            ' With bPar1 set the post is sent without user action, but only if at least one
            ' recipient was added above (a card in arUser, or a row of the grid layout's USER table).
            ' Otherwise bPar5 is set to True before the cancel, so the caller can tell nothing was sent.
            If oCallParams.bPar1 Then
                If ceNewt.arUser.Count > 0 OrElse ceNewt.dsUser.Tables("USER").Rows.Count > 0 Then
                    ' The cards load on their own threads and Invoke on this one: wait for them, pumping.
                    For Each oTile As Object In ceNewt.arUser.Cast(Of Object).Concat(ceNewt.arFile.Cast(Of Object))
                        ' A tile that is neither NTSXXUSER nor NTSXXGEST is skipped at once.
                        ' Otherwise the wait ends when oIstanza is Nothing or no longer alive, and
                        ' oIstanza is reached by late binding.
                        While (TypeOf oTile Is NTSXXUSER OrElse TypeOf oTile Is NTSXXGEST) AndAlso oTile.oIstanza IsNot Nothing AndAlso oTile.oIstanza.IsAlive
                            Application.DoEvents()
                        End While
                    Next
                    ' Calls the confirm handler directly, with Nothing as the event arguments.
                    Call ceNewt.cmdConferma_Click(Me, Nothing)
                Else
                    oCallParams.bPar5 = True
                    Call ceNewt.cmdAnnulla_Click(Me, Nothing)
                End If
            End If

            ' Runs after the bPar1 block. It hides the delete and confirm buttons and locks the
            ' message, so the form can only be viewed.
            If oCallParams.strOpen <> "" Then
                ceNewt.cmdCancFile.Visible = False
                ceNewt.cmdCancUser.Visible = False
                ceNewt.cmdConferma.Visible = False
                ceNewt.edMessaggio.Enabled = False
            End If


        Catch Ex As Exception
            strErrore = NTSCStr(GestError(Ex, Me, , oApp.InfoError, oApp.ErrorLogFile))
        End Try

    End Sub

    ''' <summary>
    ''' Wired to ceNewt.AnnullaTopic in Load, so cancelling in the control closes this form.
    ''' </summary>
    Public Overridable Sub AnnullaNuovoTopic(ByVal sender As Object, ByRef e As NTSEventArgs)
        Dim strErrore As String

        Try
            Me.Close()
        Catch Ex As Exception
            strErrore = NTSCStr(GestError(Ex, Me, , oApp.InfoError, oApp.ErrorLogFile))
        End Try
    End Sub

#End Region

End Class
