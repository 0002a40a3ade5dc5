' A user control that shows a count in lbCounter and two buttons that open other child forms.
' NTSSetParam must run first: it wires up oMenu, oApp, oParent and dttDati, then runs IstanziaBE
' either inline or on the oIstanza worker thread. IstanziaBE creates and initialises the oCleSoci
' entity, hooks its RemoteEvent, and calls AggiornaDati, which asks the entity for the count for
' dttDati. The control starts hidden and becomes visible when SetControlText writes the first
' count. After each button's child form returns, and on each click of the counter, AggiornaDati
' runs again.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__CONFIG

Public Class NTSXXCOLL
    Inherits NTSUserControl

    Public strChiamante As String
    ''' <summary>
    ''' Assigned only in IstanziaBE after the entity is created, which may be on the worker thread
    ''' after NTSSetParam has already returned.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    Public oCallParams As CLE__CLDP
    Public oParent As FRM__CHIL
    ''' <summary>
    ''' Taken from oCallParams.ctlPar1. Its first row is passed to the count query and read by both
    ''' buttons, so it needs at least one row.
    ''' </summary>
    Public dttDati As DataTable
    ''' <summary>
    ''' Holds the worker thread that runs IstanziaBE. It is set only in the asynchronous path and is
    ''' aborted by NTSXXCOLL_Disposed.
    ''' </summary>
    Public oIstanza As System.Threading.Thread
    ''' <summary>
    ''' Created only when IsBis is false. AggiornaDati passes it to Invoke so the label is written
    ''' on the UI thread.
    ''' </summary>
    Public oSetControlText As DelegateSetControlText                        'Delegato perla gestione dei Thread
    'Delegato per la modifica del testo dei Controls
    Public Delegate Sub DelegateSetControlText(ByVal oControl As Control, ByVal strTesto As String)
    Public Event FineCaricamento As NTSEventHandler

    ''' <summary>
    ''' The control starts hidden and is shown only when SetControlText writes the count.
    ''' </summary>
    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        Me.Visible = False
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Forwards the entity's RemoteEvent to the parent form. Errors are logged through GestError
    ''' and not rethrown.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that must run before anything else. oParent comes from FindForm, so the control
    ''' must already sit on its form, because IstanziaBE reads the parent's remoting settings.
    ''' </summary>
    Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            Me.oMenu = Menu
            Me.oApp = oMenu.oApp
            Me.strNomeCampo = NomeCampo
            Me.oParent = Me.FindForm
            Me.strChiamante = ChildChiamante
            Me.oCallParams = Param
            dttDati = oCallParams.ctlPar1

            ' The delegate is built here, before the worker thread starts, so AggiornaDati can
            ' Invoke it from that thread.
            If Not IsBis() Then oSetControlText = New DelegateSetControlText(AddressOf SetControlText)

            'Gestione immagini
            Try
                ' Image loading has its own empty Catch, so a missing icon file leaves a button
                ' without an image but does not stop setup.
                cmdNuovo.Image = Bitmap.FromFile(oApp.ChildImageDir & "\add_icon.png")
                cmdApri.Image = Bitmap.FromFile(oApp.ChildImageDir & "\book_icon.png")
            Catch ex As Exception
            End Try

            ' If bPar5 is set or IsBis is true, the entity is created inline. Otherwise it is
            ' created on a background thread, and the Disposed handler is attached only in that
            ' case so the thread can be aborted.
            If oCallParams.bPar5 Or IsBis() Then
                IstanziaBE()
            Else
                AddHandler Me.Disposed, AddressOf NTSXXCOLL_Disposed
                oIstanza = New System.Threading.Thread(AddressOf IstanziaBE)
                oIstanza.Start()
            End If

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub IstanziaBE()
        Try
            Dim strErrore As String = ""
            Dim oBE As Object = Nothing

            ' Loads BEXXSOCI from BNXXSOCI in the server or net directory. On failure it shows the
            ' error text and stops, and oCleSoci stays Nothing.
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oBE, strErrore) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strErrore))
                Exit Sub
            End If
            oCleSoci = oBE

            ' The remoting flag is stored on the parent form, and the parent's server and port are
            ' then passed to Init.
            oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            ' If Init returns False, setup stops without a message, no handler is attached, and no
            ' count is shown.
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then Exit Sub

            'Aggiunge l'Handler al Remote Event
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            If Not IsBis() Then oSetControlText = New DelegateSetControlText(AddressOf SetControlText)
            If Not AggiornaDati() Then Exit Sub

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True once the label is written. A ThreadAbortException or InvalidOperationException
    ''' (for example, Invoke on a control without a handle) returns False without logging. Other
    ''' exceptions are logged and the function returns its default, False.
    ''' </summary>
    Public Overridable Function AggiornaDati() As Boolean
        Try

            Dim iContaggio As Integer
            ' The label shows whatever iContaggio holds after this call. It starts at 0, and a
            ' count of 12 is written as "12".
            oCleSoci.GetNumPostVisibiliPerOggetto(dttDati, iContaggio)
            ' In the IsBis path the caller is synchronous, so the label is set directly. Otherwise
            ' this may be running on oIstanza, so Invoke marshals the call onto the UI thread.
            If IsBis() Then
                SetControlText(lbCounter, NTSCStr(iContaggio))
            Else
                Invoke(oSetControlText, lbCounter, NTSCStr((iContaggio)))
            End If

            Return True
        Catch exTh As Threading.ThreadAbortException
            Return False
        Catch exTh As System.InvalidOperationException
            Return False
        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function

    ''' <summary>
    ''' Besides setting the text, this makes the whole control visible, so the control stays hidden
    ''' until a count has been written once.
    ''' </summary>
    Public Overridable Sub SetControlText(ByVal oControl As Control, ByVal strTesto As String)
        Try
            oControl.Text = strTesto
            Me.Visible = True
        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub lbCounter_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCounter.MouseEnter
        Try
        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    Public Overridable Sub lbCounter_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCounter.MouseLeave
        Try
        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    ''' <summary>
    ''' Aborts the worker thread if it is still referenced and clears the field. Any exception here
    ''' is swallowed.
    ''' </summary>
    Public Overridable Sub NTSXXCOLL_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If oIstanza IsNot Nothing Then
                oIstanza.Abort()
                oIstanza = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-row parameter table for FRMXXVIMP, filled from the first row of dttDati, then
    ''' refreshes the count.
    ''' </summary>
    Public Overridable Sub cmdApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApri.Click
        Dim oParamsToChild As New CLE__CLDP
        Dim dttAppoggio As New DataTable

        Try

            dttAppoggio.Columns.Add("xx_codart", GetType(String))
            dttAppoggio.Columns.Add("xx_creato", GetType(String))
            dttAppoggio.Columns.Add("xx_commentato", GetType(String))
            dttAppoggio.Columns.Add("xx_clie", GetType(Integer))
            dttAppoggio.Columns.Add("xx_vers", GetType(Integer))
            dttAppoggio.Columns.Add("xx_num", GetType(Integer))
            dttAppoggio.Columns.Add("xx_anno", GetType(Integer))
            dttAppoggio.Columns.Add("xx_serie", GetType(String))
            dttAppoggio.Columns.Add("xx_nomefile", GetType(String))
            dttAppoggio.Columns.Add("xx_testo", GetType(String))
            dttAppoggio.Columns.Add("xx_rtf", GetType(String))
            dttAppoggio.Columns.Add("xx_datada", GetType(DateTime))
            dttAppoggio.Columns.Add("xx_allegati", GetType(String))
            dttAppoggio.Columns.Add("xx_dataa", GetType(DateTime))

            dttAppoggio.Columns.Item("xx_anno").DefaultValue = Now.Year
            ' The default date range runs from 1900-01-01 to 2099-12-31, so fields not overwritten
            ' later keep these bounds.
            dttAppoggio.Columns.Item("xx_datada").DefaultValue = New Date(1900, 1, 1)
            dttAppoggio.Columns.Item("xx_dataa").DefaultValue = New Date(2099, 12, 31)

            dttAppoggio.Columns.Item("xx_allegati").DefaultValue = "0"

            dttAppoggio.Columns.Item("xx_clie").DefaultValue = 0
            dttAppoggio.Columns.Item("xx_vers").DefaultValue = 0
            dttAppoggio.Columns.Item("xx_num").DefaultValue = 0
            dttAppoggio.Columns.Item("xx_anno").DefaultValue = 0
            dttAppoggio.Columns.Item("xx_serie").DefaultValue = " "

            ' Adds the single row with every column default. The Select below overwrites only the
            ' fields its case needs.
            dttAppoggio.Rows.Add()

            ' D and O copy spd_tipork, year, series and number, and G also copies the version. C,
            ' A, L, Y and K store the fixed codes 3 to 7 plus one key field. For example, spd_tipo
            ' "C" with spd_conto 1001 gives xx_allegati "3" and xx_clie 1001. Any other value
            ' leaves the row at its defaults.
            Select Case NTSCStr(dttDati.Rows(0).Item("spd_tipo"))
                Case "D" '17 nota, ord.cli, ord.for
                    dttAppoggio.Rows(0).Item("xx_allegati") = dttDati.Rows(0).Item("spd_tipork")
                    dttAppoggio.Rows(0).Item("xx_anno") = dttDati.Rows(0).Item("spd_anno")
                    dttAppoggio.Rows(0).Item("xx_serie") = dttDati.Rows(0).Item("spd_serie")
                    dttAppoggio.Rows(0).Item("xx_num") = dttDati.Rows(0).Item("spd_numdoc")

                Case "O" '23 doc gestionale
                    dttAppoggio.Rows(0).Item("xx_allegati") = dttDati.Rows(0).Item("spd_tipork")
                    dttAppoggio.Rows(0).Item("xx_anno") = dttDati.Rows(0).Item("spd_anno")
                    dttAppoggio.Rows(0).Item("xx_serie") = dttDati.Rows(0).Item("spd_serie")
                    dttAppoggio.Rows(0).Item("xx_num") = dttDati.Rows(0).Item("spd_numdoc")

                Case "G" '18 articolo a magazzino
                    dttAppoggio.Rows(0).Item("xx_allegati") = "!"
                    dttAppoggio.Rows(0).Item("xx_anno") = dttDati.Rows(0).Item("spd_anno")
                    dttAppoggio.Rows(0).Item("xx_serie") = dttDati.Rows(0).Item("spd_serie")
                    dttAppoggio.Rows(0).Item("xx_num") = dttDati.Rows(0).Item("spd_numdoc")
                    dttAppoggio.Rows(0).Item("xx_vers") = dttDati.Rows(0).Item("spd_vers")

                Case "C" '31 cliente
                    dttAppoggio.Rows(0).Item("xx_allegati") = 3
                    dttAppoggio.Rows(0).Item("xx_clie") = dttDati.Rows(0).Item("spd_conto")

                Case "A" '29 articolo
                    dttAppoggio.Rows(0).Item("xx_allegati") = 4
                    dttAppoggio.Rows(0).Item("xx_codart") = dttDati.Rows(0).Item("spd_codart")

                Case "L" '34 prospect
                    dttAppoggio.Rows(0).Item("xx_allegati") = 5
                    dttAppoggio.Rows(0).Item("xx_clie") = dttDati.Rows(0).Item("spd_int1")

                Case "Y" '39 attivit
                    dttAppoggio.Rows(0).Item("xx_allegati") = 6
                    dttAppoggio.Rows(0).Item("xx_num") = dttDati.Rows(0).Item("spd_int1")

                Case "K" '35 opportunità
                    dttAppoggio.Rows(0).Item("xx_allegati") = 7
                    dttAppoggio.Rows(0).Item("xx_num") = dttDati.Rows(0).Item("spd_int1")

            End Select

            oParamsToChild.ctlPar1 = dttAppoggio
            ' The table travels as ctlPar1. When RunChild returns, the count is refreshed.
            oMenu.RunChild("SytaVan", "FRMXXVIMP", "", oParent.DittaCorrente, "", "BNXXSOCI", oParamsToChild, "", False, True)

            AggiornaDati()

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub


    ''' <summary>
    ''' Passes the whole first row of dttDati as ctlPar2 to FRMXXNEWP, then recounts.
    ''' </summary>
    Public Overridable Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        Try
            Dim oParamsToChild As New CLE__CLDP

            oParamsToChild.ctlPar2 = dttDati.Rows(0)
            oMenu.RunChild("SytaVan", "FRMXXNEWP", "", oParent.DittaCorrente, "", "BNXXSOCI", oParamsToChild, "", True, True)

            AggiornaDati()

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Recounts on demand. When called from the UI thread, Invoke runs the delegate directly.
    ''' </summary>
    Public Overridable Sub lbCounter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCounter.Click
        Try

            AggiornaDati()

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub


End Class
