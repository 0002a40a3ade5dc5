' Lets the user pick users from a grid and wipe chosen categories of their data (relations, posts,
' comments, messages). Init creates the data entity and binds it to the company, and the Load
' handler then builds the controls, fills dttUser through the entity and binds it to the grid. The
' toolbar buttons and the grid all edit the xx_sel column of dttUser, where "S" marks a user as
' selected. cmdAvvia_Click reads those "S" rows and passes them, with the four checkbox states, to
' the entity's delete routine.
Imports SytaVan.CLN__STD

Partial Public Class FRMXXCANC
    Inherits FRM__CHIL

#Region "Menu Functions"

    'Personalizzazioni (inizio)
    'Dichiarazioni					                                (se serve)
    Public oPar As CLE__CLDP
    ''' <summary>
    ''' Entity that supplies the user list and carries out the deletion; Init or InitEntity must set
    ''' it before the form loads.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' User rows shown in the grid; xx_sel holds "S" or "N" and is what the select buttons and the
    ''' delete action read and write.
    ''' </summary>
    Public dttUser As DataTable
    ''' <summary>
    ''' Sits between dttUser and the grid, so changes made directly to the table's rows appear in
    ''' the grid.
    ''' </summary>
    Public dcUser As New BindingSource

    'Personalizzazioni (fine)

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Dim strError As String
        Dim oTmp As Object

        Try

            oMenu = Menu
            oApp = oMenu.App

            'Se la ditta non e' specificata allora si utilizza la Ditta dell'applicazione
            If Ditta <> "" Then
                ' An explicit company overrides the application default; an empty string falls
                ' back to oApp.Ditta.
                DittaCorrente = Ditta
            Else
                DittaCorrente = oApp.Ditta
            End If


            'Carica i controlli dalla form di Designer
            InitializeComponent()
            ' Taken right after the designer layout is loaded, so the form cannot be resized
            ' smaller than its design size.
            Me.MinimumSize = Me.Size

            'ENTITY
            'gli oggetti e' consigliabile istanziarli prima di tutto
            oPar = Param

            'Personalizzazioni (inizio)

            'Inizializzazione delle Entities
            strError = ""
            oTmp = Nothing
            ' Creates the entity by name; on failure strError carries the reason into the message
            ' and Init returns False.
            If CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oTmp, strError, False, "", "") = False Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222149375000, "ERRORE in fase di creazione Entity:" & vbCrLf & "|" & strError & "|"))
                Return False
            End If
            oCleSoci = CType(oTmp, CLEXXSOCI)

            ' Fills strRemoteServer and strRemotePort, which the entity's Init receives next.
            bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            ' The event handler is attached before this call, and a False result here aborts Init
            ' without a further message.
            If Not oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, "TABPAGA", bRemoting, strRemoteServer, strRemotePort) Then
                Return False
            End If

            'Personalizzazioni (fine)

            'Tutto OK
            Return True

        Catch ex As Exception
            ' Any exception is logged and then falls through to the final Return False.
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Try
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Takes an entity that already exists in place of the one Init creates, and hooks its remote
    ''' events to this form.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleGsor As CLEXXSOCI)

        'ENTITY
        'gli oggetti e' consigliabile istanziarli prima di tutto
        oCleSoci = cleGsor
        AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

    End Sub

    Public Overridable Sub InitControls()
        Dim strError As String

        ' The matching call with True sits after the Try block, so it runs even when an exception
        ' is caught.
        InitControlsBeginEndInit(Me, False)

        Try
            'Personalizzazioni (inizio)

            tlbSelTutto.GlyphPath = oApp.ChildImageDir & "\mipiace_acceso.png"
            tlbDeSelTutto.GlyphPath = oApp.ChildImageDir & "\nonmipiace_acceso.png"
            tlbAiuto.GlyphPath = oApp.ChildImageDir & "\help.gif"
            tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"

            grvUser.NTSSetParam(oMenu, oApp.Tr(Me, 130427335029946089, "Utenti"))

            ' Checked writes "S" and unchecked writes "N", which are the values the select buttons
            ' and the delete filter use.
            xx_sel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130427335030102302, "Sel."), "S", "N")
            xx_user.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130427335030258639, "Utente"), 0, True)
            xx_nome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130427335030414782, "Nome"), 0, True)
            xx_cognome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130427335030571037, "Cognome"), 0, True)
            ' This column stores "I" or "E", not S/N.
            xx_interno.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130427335030727279, "Interno"), "I", "E")

            ckRelazioni.NTSSetParam(oMenu, oApp.Tr(Me, 130427335033227320, "Relazioni"), "S", "N")
            ckMessaggi.NTSSetParam(oMenu, oApp.Tr(Me, 130427335033383574, "Messaggi"), "S", "N")
            ckPost.NTSSetParam(oMenu, oApp.Tr(Me, 130427335033539833, "Post"), "S", "N")
            ckCommenti.NTSSetParam(oMenu, oApp.Tr(Me, 130427335033696075, "Commenti"), "S", "N")

            ' Runs any script hook for this step once the standard setup has finished.
            NTSScriptExec("InitControls", Me, Nothing)

            'Personalizzazioni (fine)

        Catch ex As Exception
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Try
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

#End Region

#Region "WinForm"

    Public Overridable Sub FRMORSEDO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Personalizzazioni (inizio)

            InitControls()

            ' If the user list cannot be loaded, the form closes instead of showing an empty grid.
            If Not oCleSoci.ListaUtentiSocial(dttUser) Then
                Me.Close()
                Exit Sub
            End If

            dcUser.DataSource = dttUser
            grUser.DataSource = dcUser

            ' Rows can be edited but not added or removed, so the grid always shows exactly the
            ' loaded user list.
            grvUser.NTSAllowDelete = False
            grvUser.NTSAllowUpdate = True
            grvUser.NTSAllowInsert = False

            GctlSetRoules()
            GctlApplicaDefaultValue(False)

            'Personalizzazioni (fine)


        Catch ex As Exception
            Dim errRis As String
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbSelTutto_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelTutto.ItemClick
        Dim errRis As String
        Try
            Dim rw As DataRow
            For Each rw In Me.dttUser.Rows

                ' Writes straight to the table, and the binding source refreshes the grid.
                rw.Item("xx_sel") = "S"

            Next

        Catch ex As Exception
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbDeSelTutto_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDeSelTutto.ItemClick
        Dim errRis As String
        Try
            Dim rw As DataRow
            For Each rw In Me.dttUser.Rows

                rw.Item("xx_sel") = "N"

            Next

        Catch ex As Exception
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick

        Try
            'Personalizzazioni (inizio)

            Me.Close()

            'Personalizzazioni (fine)
        Catch ex As Exception
            Dim errRis As String
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbAiuto_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAiuto.ItemClick

        Try
            'Personalizzazioni (inizio)

            SendKeys.SendWait("{F1}")
            'Personalizzazioni (fine)
        Catch ex As Exception
            Dim errRis As String
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

    Public Overridable Sub cmdAvvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvvia.Click
        Dim strError As String = ""
        Try
            ' At least one of the four categories must be checked, or nothing is done.
            If Not ckRelazioni.Checked AndAlso Not ckPost.Checked _
                AndAlso Not ckCommenti.Checked AndAlso Not ckMessaggi.Checked Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130427235257030003, "Selezionare cosa si vuole cancellare."))
                Exit Sub
            End If

            ' Only rows flagged "S" count; unflagged rows and rows with other values are ignored.
            Dim rwUser() As DataRow = dttUser.Select("xx_sel = 'S'")

            If rwUser.Length = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130427236027694754, "Nessun utente selezionato."))
                Exit Sub
            Else
                ' strError is reused here to hold the tail of the question, for example three
                ' selected rows give " dai |3| utenti selezionati?" and one row gives the singular
                ' form.
                If rwUser.Length > 1 Then
                    strError = oApp.Tr(Me, 130427239399881187, " dai |" & CStr(rwUser.Length) & "| utenti selezionati?")
                Else
                    strError = oApp.Tr(Me, 130427239714104054, " dall'utente selezionato?")
                End If

                ' The dialog defaults to No, and any answer other than Yes leaves the data
                ' untouched.
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130427237352274066, "Sei sicuro di voler procedere con la cancellazione dei dati insertiti") & strError) = System.Windows.Forms.DialogResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Passes the selected rows and the four flags. The order here is relations,
                    ' posts, comments, messages, which differs from the order the checkboxes are
                    ' checked above.
                    oCleSoci.CancellaDatiUtenti(rwUser, ckRelazioni.Checked, ckPost.Checked, ckCommenti.Checked, ckMessaggi.Checked)
                End If
            End If

        Catch ex As Exception
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs on every path, including the early Exit Sub returns and caught exceptions, so
            ' the wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Overridable Sub grvUser_NTSFocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvUser.NTSFocusedColumnChanged
        Try
            ' The view is enabled only while the focused column is xx_sel and is disabled for any
            ' other column.
            grvUser.Enabled = (e.FocusedColumn.Name = "xx_sel")

        Catch ex As Exception
            Dim errRis As String
            errRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class
