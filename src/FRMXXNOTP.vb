' Shows a paged dialog for editing per-user notification settings, nine users per page, in a
' DataTable handed in through the call parameters. Init loads the social entity and builds the
' form, and Load then binds the table, fills the S/N/P combos and draws the first page through
' GeneraInterfaccia. Each page change first runs Salva to write the visible combos back into their
' rows, then moves nPagina and redraws. Confirm writes the edits and accepts them on the shared
' table. Cancel refills that same table from the snapshot taken at load.
Imports System.Windows.Forms
Imports System.Drawing

Public Class FRMXXNOTP
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity created in Init from the BNXXSOCI/BEXXSOCI pair; its RemoteEvent is routed to
    ''' GestisciEventiEntity.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' The very table held in oCallParams.ctlPar1, so rows edited, deleted or restored here are
    ''' seen by the caller through that reference.
    ''' </summary>
    Public dttNotifiche As DataTable
    ''' <summary>
    ''' Snapshot copied at load; cmdAnnulla merges it back into dttNotifiche.
    ''' </summary>
    Private dttNotificheIniziali As DataTable
    ''' <summary>
    ''' Zero-based page index; page n covers rows n*9 to n*9+8 of dttNotifiche.
    ''' </summary>
    Public nPagina As Integer = 0

#Region " Metodi Framework "

    ''' <summary>
    ''' Returns False if the entity cannot be created or its own Init fails; in either case the form
    ''' is never built.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
                    Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        Me.oMenu = Menu
        Me.oApp = Me.oMenu.App

        Me.oCallParams = Param


        ' An empty Ditta means the application's current company is used.
        If Not Ditta = "" Then
            Me.DittaCorrente = Ditta
        Else
            Me.DittaCorrente = Me.oApp.Ditta
        End If

        'IstanziaLibrerie
        Dim sMsgErr As String = "", oOBJ As System.Object = Nothing
        ' Loads the entity by name at run time; sMsgErr receives the reason shown to the user on
        ' failure.
        If Not CLN__STD.NTSIstanziaDll(Me.oApp.ServerDir, Me.oApp.NetDir, "BNXXSOCI", _
                "BEXXSOCI", oOBJ, sMsgErr, False, "", "") Then
            oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbNewLine & sMsgErr))
            Return False
        Else
            Me.oCleSoci = CType(oOBJ, CLEXXSOCI)
            ' Menu.Remoting decides whether the entity runs remotely and fills in the server and
            ' port passed to its Init.
            bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)
            If Not oCleSoci.Init(Me.oApp, Me.NTSScript, Me.oMenu.oCleComm, "Social", _
                           bRemoting, strRemoteServer, strRemotePort) Then Return False
        End If

        AddHandler CType(Me.oCleSoci, CLE__BASN).RemoteEvent, AddressOf Me.GestisciEventiEntity

        oCallParams = Param

        InitializeComponent()

        ' Taken after InitializeComponent, so the designed size becomes the smallest size the user
        ' can resize to.
        Me.MinimumSize = Me.Size
        ' Kept invisible until FRMXXNOTP_ActivatedFirst raises the opacity, so the half-built page
        ' is not seen during Load.
        Me.Opacity = 0
        Return True

    End Function

    Public Overridable Sub InitControls()
        Me.InitControlsBeginEndInit(Me, False)

        ' Each of the 27 combos gets a translated label through NTSSetParam, then any script
        ' hooked to InitControls runs.
        Try
            Me.cbComm1.NTSSetParam(oApp.Tr(Me, 129968486362031250, "Nuovo Commento"))
            Me.cbComm2.NTSSetParam(oApp.Tr(Me, 129968486561406250, "Nuovo Commento"))
            Me.cbComm3.NTSSetParam(oApp.Tr(Me, 129968486569531250, "Nuovo Commento"))
            Me.cbComm4.NTSSetParam(oApp.Tr(Me, 129968486577968750, "Nuovo Commento"))
            Me.cbComm5.NTSSetParam(oApp.Tr(Me, 129968486585312500, "Nuovo Commento"))
            Me.cbComm6.NTSSetParam(oApp.Tr(Me, 129968486591406250, "Nuovo Commento"))
            Me.cbComm7.NTSSetParam(oApp.Tr(Me, 129968486597968750, "Nuovo Commento"))
            Me.cbComm8.NTSSetParam(oApp.Tr(Me, 129968486605312500, "Nuovo Commento"))
            Me.cbComm9.NTSSetParam(oApp.Tr(Me, 129968486612031250, "Nuovo Commento"))

            Me.cbPiace1.NTSSetParam(oApp.Tr(Me, 129968492161093750, "Sondaggio"))
            Me.cbPiace2.NTSSetParam(oApp.Tr(Me, 129968492165937500, "Sondaggio"))
            Me.cbPiace3.NTSSetParam(oApp.Tr(Me, 129968492171406250, "Sondaggio"))
            Me.cbPiace4.NTSSetParam(oApp.Tr(Me, 129968492177187500, "Sondaggio"))
            Me.cbPiace5.NTSSetParam(oApp.Tr(Me, 129968492182500000, "Sondaggio"))
            Me.cbPiace6.NTSSetParam(oApp.Tr(Me, 129968492188281250, "Sondaggio"))
            Me.cbPiace7.NTSSetParam(oApp.Tr(Me, 129968492194843750, "Sondaggio"))
            Me.cbPiace8.NTSSetParam(oApp.Tr(Me, 129968492200312500, "Sondaggio"))
            Me.cbPiace9.NTSSetParam(oApp.Tr(Me, 129968492206562500, "Sondaggio"))

            Me.cbFile1.NTSSetParam(oApp.Tr(Me, 129968488229531250, "Modifica File"))
            Me.cbFile2.NTSSetParam(oApp.Tr(Me, 129968488250781250, "Modifica File"))
            Me.cbFile3.NTSSetParam(oApp.Tr(Me, 129968488267187500, "Modifica File"))
            Me.cbFile4.NTSSetParam(oApp.Tr(Me, 129968488260625000, "Modifica File"))
            Me.cbFile5.NTSSetParam(oApp.Tr(Me, 129968488274531250, "Modifica File"))
            Me.cbFile6.NTSSetParam(oApp.Tr(Me, 129968488280468750, "Modifica File"))
            Me.cbFile7.NTSSetParam(oApp.Tr(Me, 129968488292343750, "Modifica File"))
            Me.cbFile8.NTSSetParam(oApp.Tr(Me, 129968488304531250, "Modifica File"))
            Me.cbFile9.NTSSetParam(oApp.Tr(Me, 129968488298593750, "Modifica File"))

            Me.NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Me.InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>
    ''' Returns True once all combos are bound; if an exception is logged it falls through and
    ''' returns the default False.
    ''' </summary>
    Public Overridable Function CaricaCombo() As Boolean

        Dim dttValue As New DataTable

        Try
            dttValue.Columns.Add("cod", GetType(String))
            dttValue.Columns.Add("val", GetType(String))

            ' S, N and P are the codes stored in the sn_notify* columns and tested by the colour
            ' handlers.
            dttValue.Rows.Add(New Object() {"S", "Invia"})
            dttValue.Rows.Add(New Object() {"N", "Non inviare"})
            dttValue.Rows.Add(New Object() {"P", "Predefinito"})
            dttValue.AcceptChanges()

            ' Each of the 27 combos gets its own copy of this DataTable as DataSource.
            SettaComboValue(Me.cbComm1, dttValue)
            SettaComboValue(Me.cbComm2, dttValue)
            SettaComboValue(Me.cbComm3, dttValue)
            SettaComboValue(Me.cbComm4, dttValue)
            SettaComboValue(Me.cbComm5, dttValue)
            SettaComboValue(Me.cbComm6, dttValue)
            SettaComboValue(Me.cbComm7, dttValue)
            SettaComboValue(Me.cbComm8, dttValue)
            SettaComboValue(Me.cbComm9, dttValue)

            SettaComboValue(Me.cbPiace1, dttValue)
            SettaComboValue(Me.cbPiace2, dttValue)
            SettaComboValue(Me.cbPiace3, dttValue)
            SettaComboValue(Me.cbPiace4, dttValue)
            SettaComboValue(Me.cbPiace5, dttValue)
            SettaComboValue(Me.cbPiace6, dttValue)
            SettaComboValue(Me.cbPiace7, dttValue)
            SettaComboValue(Me.cbPiace8, dttValue)
            SettaComboValue(Me.cbPiace9, dttValue)

            SettaComboValue(Me.cbFile1, dttValue)
            SettaComboValue(Me.cbFile2, dttValue)
            SettaComboValue(Me.cbFile3, dttValue)
            SettaComboValue(Me.cbFile4, dttValue)
            SettaComboValue(Me.cbFile5, dttValue)
            SettaComboValue(Me.cbFile6, dttValue)
            SettaComboValue(Me.cbFile7, dttValue)
            SettaComboValue(Me.cbFile8, dttValue)
            SettaComboValue(Me.cbFile9, dttValue)

            Return True

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function
    ''' <summary>
    ''' DisplayMember shows the val text while SelectedValue reads and writes the cod letter.
    ''' </summary>
    Public Overridable Sub SettaComboValue(ByRef cbCombo As NTSComboBox, ByVal dttValue As DataTable)

        Try

            cbCombo.DataSource = dttValue.Copy()
            cbCombo.DisplayMember = "val"
            cbCombo.ValueMember = "cod"

        Catch ex As Exception
            Dim sDesErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub


#End Region

#Region "Controlli form"

    ''' <summary>
    ''' Order matters: the table must be accepted and copied before GeneraInterfaccia deletes rows,
    ''' and the combos must have a DataSource before GeneraInterfaccia sets SelectedValue on them.
    ''' </summary>
    Public Overridable Sub FRMXXNOTP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            InitControls()

            ' Without parameters or a table there is nothing to edit, so the form closes at once.
            If oCallParams Is Nothing Then
                Close()
                Exit Sub
            End If

            If oCallParams.ctlPar1 Is Nothing Then
                Close()
                Exit Sub
            End If

            Me.dttNotifiche = oCallParams.ctlPar1
            ' This is the baseline that cmdAnnulla_Click returns to. It also
            ' makes every row Unchanged before GeneraInterfaccia deletes unknown users.
            Me.dttNotifiche.AcceptChanges()
            Me.dttNotificheIniziali = Me.dttNotifiche.Copy()

            CaricaCombo()

            Me.GctlSetRoules()

            ' Labels and buttons take the social colour pair from the menu.
            Me.lbBackAll.BackColor = Me.oMenu.oSocialColorBack
            Me.lbModificheFile.BackColor = Me.oMenu.oSocialColorBack
            Me.lbNuoviCommenti.BackColor = Me.oMenu.oSocialColorBack
            Me.lbPage.BackColor = Me.oMenu.oSocialColorBack
            Me.lbSondaggio.BackColor = Me.oMenu.oSocialColorBack

            Me.lbBackAll.ForeColor = Me.oMenu.oSocialColorText
            Me.lbModificheFile.ForeColor = Me.oMenu.oSocialColorText
            Me.lbNuoviCommenti.ForeColor = Me.oMenu.oSocialColorText
            Me.lbPage.ForeColor = Me.oMenu.oSocialColorText
            Me.lbSondaggio.ForeColor = Me.oMenu.oSocialColorText

            Me.cmdAnnulla.Appearance.BackColor = Me.oMenu.oSocialColorBack
            Me.cmdConferma.Appearance.BackColor = Me.oMenu.oSocialColorBack
            Me.cmdProssimo.Appearance.BackColor = Me.oMenu.oSocialColorBack
            Me.cmdPrecedente.Appearance.BackColor = Me.oMenu.oSocialColorBack

            Me.cmdAnnulla.Appearance.ForeColor = Me.oMenu.oSocialColorText
            Me.cmdConferma.Appearance.ForeColor = Me.oMenu.oSocialColorText
            Me.cmdProssimo.Appearance.ForeColor = Me.oMenu.oSocialColorText
            Me.cmdPrecedente.Appearance.ForeColor = Me.oMenu.oSocialColorText

            GeneraInterfaccia()

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRMXXNOTP_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst

        Try

            Me.Opacity = 100

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Clear and Merge refill the caller's own table instead of swapping the reference, so the
    ''' caller gets back the rows and values it passed in, including rows deleted here for unknown
    ''' users.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(sender As Object, e As System.EventArgs) Handles cmdAnnulla.Click

        Try

            dttNotifiche.Clear()
            dttNotifiche.Merge(dttNotificheIniziali)
            Me.Close()


        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Salva runs first so the current page's combos reach the rows before AcceptChanges commits
    ''' them.
    ''' </summary>
    Public Overridable Sub cmdConferma_Click(sender As Object, e As System.EventArgs) Handles cmdConferma.Click

        Try

            Salva()
            dttNotifiche.AcceptChanges()
            Me.Close()

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Salva must run before nPagina changes, because it maps slots to rows using the current page.
    ''' </summary>
    Public Overridable Sub cmdProssimo_Click(sender As Object, e As System.EventArgs) Handles cmdProssimo.Click

        Try

            Salva()
            nPagina += 1
            GeneraInterfaccia()
        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' cmdPrecedente is shown only when nPagina &gt; 0, so the index does not go below zero through
    ''' this button.
    ''' </summary>
    Public Overridable Sub cmdPrecedente_Click(sender As Object, e As System.EventArgs) Handles cmdPrecedente.Click

        Try

            Salva()
            nPagina -= 1
            GeneraInterfaccia()

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Colours a combo by its code: S green, N salmon, P white; any other value, such as none
    ''' selected, leaves the colour as it was.
    ''' </summary>
    Public Overridable Sub COMBO_SelectedValueChanged(sender As Object, e As System.EventArgs) _
                            Handles _
                            cbFile9.SelectedValueChanged, cbFile8.SelectedValueChanged, cbFile7.SelectedValueChanged, _
                            cbFile6.SelectedValueChanged, cbFile5.SelectedValueChanged, cbFile4.SelectedValueChanged, _
                            cbFile3.SelectedValueChanged, cbFile2.SelectedValueChanged, cbFile1.SelectedValueChanged, _
                            cbPiace9.SelectedValueChanged, cbPiace8.SelectedValueChanged, cbPiace7.SelectedValueChanged, _
                            cbPiace6.SelectedValueChanged, cbPiace5.SelectedValueChanged, cbPiace4.SelectedValueChanged, _
                            cbPiace3.SelectedValueChanged, cbPiace2.SelectedValueChanged, cbPiace1.SelectedValueChanged, _
                            cbComm9.SelectedValueChanged, cbComm8.SelectedValueChanged, cbComm7.SelectedValueChanged, _
                            cbComm6.SelectedValueChanged, cbComm5.SelectedValueChanged, cbComm4.SelectedValueChanged, _
                            cbComm3.SelectedValueChanged, cbComm2.SelectedValueChanged, cbComm1.SelectedValueChanged


        Try

            Dim sValue As String = DirectCast(sender, NTSComboBox).SelectedValue

            If sValue = "S" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.LimeGreen
            ElseIf sValue = "N" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.Salmon
            ElseIf sValue = "P" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.White
            End If

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub
    ''' <summary>
    ''' Applies the same colouring again when focus leaves a combo.
    ''' </summary>
    Public Overridable Sub COMBO_Leave(sender As Object, e As System.EventArgs) _
            Handles _
            cbFile9.Leave, cbFile8.Leave, cbFile7.Leave, _
            cbFile6.Leave, cbFile5.Leave, cbFile4.Leave, _
            cbFile3.Leave, cbFile2.Leave, cbFile1.Leave, _
            cbPiace9.Leave, cbPiace8.Leave, cbPiace7.Leave, _
            cbPiace6.Leave, cbPiace5.Leave, cbPiace4.Leave, _
            cbPiace3.Leave, cbPiace2.Leave, cbPiace1.Leave, _
            cbComm9.Leave, cbComm8.Leave, cbComm7.Leave, _
            cbComm6.Leave, cbComm5.Leave, cbComm4.Leave, _
            cbComm3.Leave, cbComm2.Leave, cbComm1.Leave
        Try

            Dim sValue As String = DirectCast(sender, NTSComboBox).SelectedValue


            If sValue = "S" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.LimeGreen
            ElseIf sValue = "N" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.Salmon
            ElseIf sValue = "P" Then
                DirectCast(sender, NTSComboBox).BackColor = Color.White
            End If

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub


    ''' <summary>
    ''' Rebuilds the current page from nPagina: it drops unknown users, fills up to nine slots,
    ''' hides the rest and updates the navigation buttons and the page label.
    ''' </summary>
    Public Overridable Function GeneraInterfaccia() As Boolean

        Dim dttTemp As New DataSet
        Dim nCont As Integer, nUtente As Integer
        Dim cleDittaCons As CLE__CLDP = Nothing

        Try

            ' Reads the OPERAT table for the current company; a notification row survives only if
            ' its sn_coperat matches an OpNome there.
            oMenu.LeggiTabellaSemplice(Me.DittaCorrente, "OPERAT", dttTemp)

            For Each dtr As DataRow In Me.dttNotifiche.Rows

                If dttTemp.Tables("OPERAT").Select("OpNome = " & CLN__STD.CStrSQL(dtr("sn_coperat"))).Length = 0 Then
                    ' Rows are Unchanged or Modified here, so Delete only marks them and the For
                    ' Each over Rows keeps working.
                    dtr.Delete()
                End If

            Next

            ' Removes the marked rows so page indexes count only known users. It also commits any
            ' edits Salva made, which is why cancelling relies on the snapshot rather than
            ' RejectChanges.
            Me.dttNotifiche.AcceptChanges()

            nUtente = 1

            ' Example with 20 rows on page 1: nCont runs from 9 to 17 into slots 1 to 9, and the
            ' check below leaves the loop at 18.
            For nCont = (nPagina * 9) To Me.dttNotifiche.Rows.Count - 1

                If nCont >= ((nPagina + 1) * 9) Then
                    Exit For
                End If

                ' Each user slot gets a parameter object carrying the operator name in strPar1.
                cleDittaCons = New CLE__CLDP
                cleDittaCons.bPar1 = True
                cleDittaCons.bPar5 = True
                cleDittaCons.strPar1 = CLN__STD.NTSCStr(Me.dttNotifiche.Rows(nCont)("sn_coperat"))

                DirectCast(Me.pnAll.Controls("ceUser" & nUtente), NTSXXMIUS).NTSSetParam(oMenu, "", "BNXXNOTP", cleDittaCons)

                DirectCast(Me.pnAll.Controls("cbComm" & nUtente), NTSComboBox).SelectedValue = _
                        CLN__STD.NTSCStr(Me.dttNotifiche.Rows(nCont)("sn_notifycomm"))

                DirectCast(Me.pnAll.Controls("cbPiace" & nUtente), NTSComboBox).SelectedValue = _
                        CLN__STD.NTSCStr(Me.dttNotifiche.Rows(nCont)("sn_notifylike"))

                DirectCast(Me.pnAll.Controls("cbFile" & nUtente), NTSComboBox).SelectedValue = _
                        CLN__STD.NTSCStr(Me.dttNotifiche.Rows(nCont)("sn_notifymod"))

                ' If the user control cannot be shown, the row is marked deleted and its slot is
                ' not counted. The next row reuses that slot, and row indexes stay stable until
                ' AcceptChanges.
                Try
                    Me.pnAll.Controls("ceUser" & nUtente).Visible = True
                Catch ex As Exception
                    Me.dttNotifiche.Rows(nCont).Delete()
                    Continue For
                End Try

                Me.pnAll.Controls("cbComm" & nUtente).Visible = True
                Me.pnAll.Controls("cbPiace" & nUtente).Visible = True
                Me.pnAll.Controls("cbFile" & nUtente).Visible = True
                nUtente += 1

            Next

            ' nCont continues from where the fill loop stopped. After an Exit For it equals
            ' (nPagina+1)*9, so nothing is hidden. Example: on page 2 of 20 rows it is 20, and
            ' slots 3 to 9 are hidden.
            For nCont = nCont To ((nPagina + 1) * 9) - 1

                Me.pnAll.Controls("ceUser" & nUtente).Visible = False
                Me.pnAll.Controls("cbComm" & nUtente).Visible = False
                Me.pnAll.Controls("cbPiace" & nUtente).Visible = False
                Me.pnAll.Controls("cbFile" & nUtente).Visible = False
                nUtente += 1

            Next

            Me.dttNotifiche.AcceptChanges()

            Me.cmdPrecedente.Visible = nPagina > 0
            ' Next is offered only while rows remain past this page, e.g. 20 > 18 on page 1 but
            ' not 20 > 27 on page 2.
            Me.cmdProssimo.Visible = Me.dttNotifiche.Rows.Count > ((nPagina + 1) * 9)

            ' The total is Ceiling(rows/9), e.g. 20 rows give 3 pages, so the text reads page 2 of
            ' 3 on nPagina 1.
            Me.lbPage.Text = oApp.Tr(Me, 129968537289062500, "Pagina |" & (nPagina + 1) & "| di |" & _
                            Math.Ceiling(Me.dttNotifiche.Rows.Count / 9) & "|")

            Return True
        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function
    ''' <summary>
    ''' Copies the three combo values of every visible slot into row slot + nPagina*9 - 1, e.g. page
    ''' 1 slot 3 goes to row 11. Hidden slots are skipped, so the empty slots on a last page never
    ''' index past the table.
    ''' </summary>
    Public Overridable Function Salva() As Boolean
        Dim nCont As Integer

        Try

            For nCont = 1 To 9

                If DirectCast(Me.pnAll.Controls("cbComm" & nCont), NTSComboBox).Visible Then

                    Me.dttNotifiche.Rows((nCont + (nPagina * 9)) - 1)("sn_notifycomm") = DirectCast(Me.pnAll.Controls("cbComm" & nCont), NTSComboBox).SelectedValue

                    Me.dttNotifiche.Rows((nCont + (nPagina * 9)) - 1)("sn_notifylike") = DirectCast(Me.pnAll.Controls("cbPiace" & nCont), NTSComboBox).SelectedValue

                    Me.dttNotifiche.Rows((nCont + (nPagina * 9)) - 1)("sn_notifymod") = DirectCast(Me.pnAll.Controls("cbFile" & nCont), NTSComboBox).SelectedValue

                End If

            Next

            Return True

        Catch ex As Exception
            Dim Errore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

End Class
