' The form shows the contacts of either the internal organization or a chosen account in two
' grids: those already enabled for social features, and those not yet enabled. In the second grid
' the user can edit rows, delete them, and tick rows to enable. Init must run before the form
' loads: it creates the CLEXXSOCI entity, wires its remote events and initializes it. Load then
' sets up the columns and calls CaricaDati. The entity fills the shared dsOrga with SOCIAL and
' NOSOCIAL tables, which dcSocial and dcNoSocial bind to the grids. Edits are persisted through
' Salva, which is also run before a row update and before generation.
Imports BE__CZOO
Imports BE__FRWK
Imports System.Windows.Forms
Imports BE__BASN
Imports BE__MENU

Public Class FRMXXNEWU
    Inherits FRM__CHIL

    Public strTipork As String
    Public strAnno As String

    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI

    ''' <summary>
    ''' Shared dataset: CaricaDati refills it through the entity, SvuotaDati empties it, and
    ''' tlbGenera reads the ticked rows of its NOSOCIAL table.
    ''' </summary>
    Public dsOrga As New DataSet
    Public dcSocial As New BindingSource
    ''' <summary>
    ''' Its Position and Filter identify the current row when OrgaRipristina restores original
    ''' values.
    ''' </summary>
    Public dcNoSocial As New BindingSource

#Region " Open "
    ''' <summary>
    ''' Returns False if the entity cannot be created or its own Init fails. An empty Ditta falls
    ''' back to the application's current company.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        'gestione della finestra di ricerca su griglie/tabelle
        GctlTipoDoc = ""

        InitializeComponent()
        ' Set after InitializeComponent, so the form cannot shrink below its designer size.
        MinimumSize = Size

        Dim scErr As String = ""
        Dim oEntity As Object = Nothing

        ' The entity is loaded dynamically by library and class name. On failure scErr carries the
        ' reason, which is shown inside the message.
        If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oEntity, scErr) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 127791222149375000, "ERRORE in fase di creazione Entity:" & vbCrLf & _
                                                           "|" & scErr & "|"))
            Return False
        End If

        oCleSoci = CType(oEntity, CLEXXSOCI)

        ' Remoting must be resolved before oCleSoci.Init, since the flag, server and port are
        ' passed into it.
        bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

        ' The handler is attached before Init, so any event the entity raises from then on reaches
        ' GestisciEventiEntity.
        AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
        If Not oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, "TABPAGA", bRemoting, strRemoteServer, strRemotePort) Then
            Return False
        End If

        Return True
    End Function
#End Region

#Region " InitControls "
    ''' <summary>
    ''' Every column setup sits between the two InitControlsBeginEndInit calls. The closing call is
    ''' outside the Try, so it runs even when a setup throws and the error is only logged.
    ''' </summary>
    Public Overridable Sub InitControls()
        Call InitControlsBeginEndInit(Me)
        Try
            grvNoSocial.NTSSetParam(oMenu, oApp.Tr(Me, 129858848572304007, "No Social"))
            xx_sel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 129858848572460158, "Sel."), "S", "N")
            og_titolo.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848572616309, "Titolo"), 8)
            og_descont.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848572772460, "Cognome"), 30, False)
            og_descont2.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848572928611, "Nome"), 20)
            og_codruaz.NTSSetParamSTRTabe(oMenu, oApp.Tr(Me, 129858848573084762, "Ruolo"), 249, False)
            xx_codruaz.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848573240913, "Descr. Ruolo"))
            og_email.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848573397064, "E-mail"), 100)
            og_coperat.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848573553215, "Operatore"), 20)

            grvSocial.NTSSetParam(oMenu, oApp.Tr(Me, 129858848573865517, "Social"))
            ogs_titolo.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848574177819, "Titolo"), 8)
            ogs_descont.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848574333970, "Cognome"), 30, False)
            ogs_descont2.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848574490121, "Nome"), 20)
            ogs_codruaz.NTSSetParamSTRTabe(oMenu, oApp.Tr(Me, 129858848574646272, "Ruolo"), 249, False)
            xxs_codruaz.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848574802423, "Descr. Ruolo"))
            ogs_email.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848574958574, "Email"), 100)
            ogs_coperat.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129858848575114725, "Operatore"), 20)

            edConto.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129858848577144688, "Social"), 4)
            ' The two option buttons carry the values E and I; only opInterno's state is read, in
            ' CaricaDati and its CheckedChanged handler.
            opEsterno.NTSSetParam(oMenu, oApp.Tr(Me, 129858848577300839, "cliente\fornitore"), "E")
            opInterno.NTSSetParam(oMenu, oApp.Tr(Me, 129858848577456990, "organizzazione interna"), "I")

            og_coperat.NTSSetParamZoom("ZOOMOPERAT")

            ' Rows in the Social grid cannot be inserted by hand; they only change when CaricaDati
            ' reloads after generation.
            grvSocial.NTSAllowInsert = False

            ' The script hook runs after the standard setup, so a script can override any of it.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
        Call InitControlsBeginEndInit(Me, True)
    End Sub
#End Region

#Region " Form "
    ''' <summary>
    ''' Controls are configured before CaricaDati binds data, and rules and default values are
    ''' applied last, on top of the loaded grids.
    ''' </summary>
    Public Overridable Sub FRMXXNEWU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sErrore As String = ""
        Try
            InitControls()

            CaricaDati()

            GctlSetRoules()
            GctlApplicaDefaultValue()

        Catch ex As Exception
            sErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub FRMXXNEWU_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Try
            ' The Social grid panel gets half the height left below the top panel, e.g. Height 600
            ' and pnTop 100 give 250.
            pnGridSocial.Height = NTSCInt((Height - pnTop.Height) / 2)

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
#End Region

#Region " Controlli "
    ''' <summary>
    ''' A zero account clears the grids. An unknown account, or one whose an_tipo is S, is rejected:
    ''' the field is reset to 0 and the grids are cleared. Any other account reloads the data.
    ''' </summary>
    Public Overridable Sub edConto_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edConto.ValidatedAndChanged
        Dim dsValCod As New DataTable
        Dim sErrore As String
        Try
            If NTSCInt(edConto.Text) = 0 Then
                lbDesConto.Text = ""
                SvuotaDati()
                Return
            End If

            ' On success ValCodiceDb fills the description label and dsValCod, so row 0 is only
            ' read after this check passes.
            If Not oMenu.ValCodiceDb(edConto.Text, DittaCorrente, "ANAGRACF", "N", lbDesConto.Text, dsValCod) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129858021491580005, "Conto inesistente"))
                edConto.Text = "0"
                lbDesConto.Text = ""
                SvuotaDati()
                Return
            End If

            If NTSCStr(dsValCod.Rows(0).Item("an_tipo")) = "S" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129858861896200384, "Non è possibile selezionare i sottoconti"))
                edConto.Text = "0"
                lbDesConto.Text = ""
                SvuotaDati()

                Return
            End If

            CaricaDati()

        Catch ex As Exception
            sErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Internal mode disables the account field and loads at once. Leaving it empties the grids
    ''' until a valid account is entered.
    ''' </summary>
    Public Overridable Sub opInterno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opInterno.CheckedChanged
        Try
            edConto.Enabled = Not opInterno.Checked

            If opInterno.Checked Then
                CaricaDati()
            Else
                SvuotaDati()
            End If

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
#End Region

#Region " Toolbar "
    Public Overridable Sub tlbGenera_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGenera.ItemClick
        Dim nNoSocial As Integer = 0
        Try
            ' Commits the pending cell edit, so Salva and the xx_sel selection below see the
            ' latest values.
            ValidaLastControl()

            ' Pending edits are saved first; if saving fails, nothing is generated.
            If Not Salva() Then Return

            Dim drNoSocial() As DataRow = dsOrga.Tables("NOSOCIAL").Select("xx_sel = 'S'")

            If drNoSocial.Length = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129862986360503269, "Prima selezionare tramite spunta gli utenti sui quali attivare le funzionalità social"))
                Return
            End If

            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129862986890720737, "Sono stati selezionati |" & drNoSocial.Length & "| utenti. Procedere con l'attivazione delle funzionalità social?" & vbCrLf & _
                                                                            "Il nome utente dell'operatore sarà 'NOME.COGNOME'.")) <> DialogResult.Yes Then Return

            ' On failure the grids are not reloaded. On success CaricaDati refreshes both grids
            ' with the entity's new state.
            If Not oCleSoci.GeneraUtentiSocial(drNoSocial) Then Return

            CaricaDati()

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbRecordSalva_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordSalva.ItemClick
        Try
            ' The result is ignored; Salva itself stops on a failed check or save.
            Salva()

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbRecordRipristina_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordRipristina.ItemClick
        Try
            ' Only an explicit No cancels; the default answer is Yes.
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128933552801514357, "Ripristinare i valori originali della riga?")) = DialogResult.No Then Return

            ' Restores the current NOSOCIAL row under the active filter, then lets the grid
            ' refresh it.
            oCleSoci.OrgaRipristina(dcNoSocial.Position, dcNoSocial.Filter)

            grvNoSocial.NTSRipristinaRigaCorrenteAfter()

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbRecordCancella_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordCancella.ItemClick
        Dim drDaCanc As DataRow = Nothing
        Try
            ' Stops if the grid does not delete the row. Otherwise OrgaSalva(True) persists the
            ' deletion at once, without waiting for the Save button.
            If Not grvNoSocial.NTSDeleteRigaCorrente(dcNoSocial, True, drDaCanc) Then Exit Sub

            oCleSoci.OrgaSalva(True)

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbZoom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick
        Try
            Call NTSCallStandardZoom()

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        Try
            ' Simulates F1, so the standard help for the focused control opens.
            SendKeys.SendWait("{F1}")

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try
            Me.Close()

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when the entity loaded successfully. An exception is logged and the
    ''' function falls through to False. The binding sources are reassigned on every call, so the
    ''' grids always show the tables currently in dsOrga.
    ''' </summary>
    Public Overridable Function CaricaDati() As Boolean
        Try
            ValidaLastControl()

            ' Passes both the internal flag and the account number; in internal mode the account
            ' field is disabled but its value is still sent.
            If Not oCleSoci.CaricaOrganig(opInterno.Checked, NTSCInt(edConto.Text), dsOrga) Then Return False

            dcSocial.DataSource = dsOrga.Tables("SOCIAL")
            grSocial.DataSource = dcSocial

            dcNoSocial.DataSource = dsOrga.Tables("NOSOCIAL")
            grNoSocial.DataSource = dcNoSocial

            Return True

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function

    ''' <summary>
    ''' Removes all rows, and AcceptChanges leaves the dataset with no pending row states. If the
    ''' tables were never created, the access throws, is logged, and the function returns False.
    ''' </summary>
    Public Overridable Function SvuotaDati() As Boolean
        Try
            ValidaLastControl()

            dsOrga.Tables("SOCIAL").Clear()
            dsOrga.Tables("NOSOCIAL").Clear()

            dsOrga.AcceptChanges()

            Return True

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the entity reports no changes, or when the field checks and OrgaSalva both
    ''' succeed. A failed check, failed save or exception returns False.
    ''' </summary>
    Public Overridable Function Salva() As Boolean
        Try
            ValidaLastControl()

            If oCleSoci.bHasChangesOrga Then
                ' The output field checks must pass before anything is written.
                If Not GctlControllaOutNotEqual() Then
                    Return False
                End If

                If Not oCleSoci.OrgaSalva() Then Return False
            End If

            Return True

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function

    Public Overridable Sub grvNoSocial_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvNoSocial.NTSBeforeRowUpdate
        Try
            ' Refusing the update keeps the user on the row whose changes could not be saved.
            If Not Salva() Then e.Allow = False

        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
End Class
