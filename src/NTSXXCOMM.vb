' Shows one comment of a social post as a docked user control, with its author, date, text and
' three vote buttons. NTSSetParam reads the post id and comment row from the call parameters and
' calls IstanziaBE. IstanziaBE creates the entity, loads the comment into dsComm and runs
' CompleteInit through Invoke to fill and colour the controls. Each vote button calls LikeIt and
' then AggiornaCommento, which reloads dsComm and redraws only the vote counts. AggiornaCommento
' does nothing until bCompleteInit is set. Deleting asks for confirmation, removes the comment,
' disposes the control and raises AggiornaPost.
Imports System.Threading
Imports SytaVan.CLN__STD

Partial Public Class NTSXXCOMM
    Inherits NTSUserControl

    ''' <summary>
    ''' Raised by cmdDelete_Click after the comment is removed and the control disposed, so the host
    ''' can rebuild its view.
    ''' </summary>
    Public Event AggiornaPost As NTSEventHandler


    Public Sub New()

        ' Chiamata necessaria per il Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Call parameters: dPar1 is the post id, dPar2 the comment row, bPar1 enables voting, bPar2
    ''' forces the delete button visible, bPar3 picks the alternate background.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Holds table SUPOSTCO, of which only row 0 is read as the comment, and SUPOSTLK, one row per
    ''' vote; GetCommento refills it on every reload.
    ''' </summary>
    Public dsComm As DataSet

    Public oParent As FRM__CHIL
    Public strChiamante As String

    ''' <summary>
    ''' Integer copies of dPar2 and dPar1, used by voting, reloading and deleting.
    ''' </summary>
    Public lRigaComm As Integer
    Public lPostId As Integer

    ''' <summary>
    ''' Lets IstanziaBE run CompleteInit through Invoke, on the thread that owns the control's
    ''' handle.
    ''' </summary>
    Delegate Sub DelegateCompleteInit()
    Public oCompleteInit As DelegateCompleteInit

    ''' <summary>
    ''' In the shown code this is only read by the Disposed handler, which aborts it if set.
    ''' </summary>
    Public oIstanza As Thread
    Public bCompleteInit As Boolean = False

    ''' <summary>
    ''' Passes every event raised by the entity on to the parent form; IstanziaBE attaches it to
    ''' RemoteEvent.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try

            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' oParent comes from FindForm, so the control must already sit on a FRM__CHIL form when this
    ''' runs, or the later calls through oParent fail.
    ''' </summary>
    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            oParent = CType(Me.FindForm, FRM__CHIL)
            strChiamante = ChildChiamante

            oCallParams = Param


            ' Docked to the top, the control spans the container width and its height is then set
            ' by edCommento_ContentsResized.
            Me.Dock = DockStyle.Top

            lPostId = NTSCInt(oCallParams.dPar1)
            lRigaComm = NTSCInt(oCallParams.dPar2)

            ' One flag drives all three vote buttons, so voting is either fully on or fully off.
            cmdSiPiace.Enabled = oCallParams.bPar1
            cmdNoPiace.Enabled = oCallParams.bPar1
            cmdForsePiace.Enabled = oCallParams.bPar1

            ' Registered before IstanziaBE so cleanup is in place even if loading fails.
            AddHandler Me.Disposed, AddressOf NTSXXCOMM_Disposed
            IstanziaBE()


        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub IstanziaBE()

        Try
            Dim oTmp As Object
            Dim strError As String = ""
            oTmp = Nothing
            ' On failure the error is shown and oCleSoci stays unset, so Init, the data load and
            ' CompleteInit are skipped.
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oTmp, strError, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strError))
                Exit Sub
            Else
                oCleSoci = CType(oTmp, CLEXXSOCI)
            End If
            ' The remoting choice is stored on the parent form and then passed to Init with the
            ' server and port.
            oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then
                Exit Sub
            End If

            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            ' Loads the comment and its votes into dsComm; if this fails, the controls keep their
            ' designer defaults.
            If Not oCleSoci.GetCommento(NTSCInt(oCallParams.dPar1), NTSCInt(oCallParams.dPar2), dsComm) Then
                Exit Sub
            End If


            oCompleteInit = New DelegateCompleteInit(AddressOf CompleteInit)

            ' Invoke blocks until CompleteInit has finished on the UI thread.
            Invoke(oCompleteInit)

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs in Finally, so the flag becomes True after the first attempt whether it
            ' succeeded, exited early or threw.
            bCompleteInit = True
        End Try

    End Sub

    Public Overridable Sub CompleteInit()
        Try


            ' bPar2 is passed as bForzaVisCancella, so a True value keeps the delete button
            ' visible for any user.
            CompilaDati(oCallParams.bPar2)
            lbDataCreazione.ForeColor = oMenu.oSocialColorText
            lbOraCreazione.ForeColor = oMenu.oSocialColorText
            cmdSiPiace.Appearance.ForeColor = oMenu.oSocialColorText
            cmdNoPiace.Appearance.ForeColor = oMenu.oSocialColorText
            cmdForsePiace.Appearance.ForeColor = oMenu.oSocialColorText
            ' bPar3 picks the alternate palette.
            SettaColoreSfondo(oCallParams.bPar3)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try


    End Sub

    ''' <summary>
    ''' Returns True once every label is filled; after an exception it falls through and returns the
    ''' default False. The local oCallParams hides the field and only feeds ceUser.
    ''' </summary>
    Public Overridable Function CompilaDati(ByVal bForzaVisCancella As Boolean) As Boolean

        Dim oCallParams As New CLE__CLDP

        Try

            ' Delete is hidden only when visibility is not forced, the author differs from the
            ' current user and the user's group code is not 0. With author "A", user "B" and group
            ' 5 it hides; with group 0 it stays.
            If Not (bForzaVisCancella) And (NTSCStr(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_opnome")) <> oApp.User.Nome) And oApp.User.CodGruppo <> 0 Then
                cmdDelete.Visible = False
            End If

            ' ceUser displays the comment's author, passed as strPar1.
            oCallParams.strPar1 = NTSCStr(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_opnome"))
            oCallParams.bPar1 = True
            ceUser.NTSSetParam(oMenu, "", "BNXXMESS", oCallParams)
            Dim strDateCreazione As String
            ' Dates are compared as short date strings, so only the calendar day counts. A comment
            ' from 23:50 shown at 00:10 the next day reads "Ieri"; one three days old shows the
            ' date itself.
            Dim dtDateCreazione As Date = NTSCDate(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_dtorcomm"))
            strDateCreazione = dtDateCreazione.ToShortDateString
            If strDateCreazione = Now.ToShortDateString Then
                Me.lbDataCreazione.Text = oApp.Tr(Me, 129950308828951224, "Oggi")
            ElseIf strDateCreazione = Now.AddDays(-1).ToShortDateString Then
                Me.lbDataCreazione.Text = oApp.Tr(Me, 129950308837545194, "Ieri")
            ElseIf strDateCreazione = Now.AddDays(-2).ToShortDateString Then
                Me.lbDataCreazione.Text = oApp.Tr(Me, 129950308845045386, "L'altro ieri")

            Else
                ' Slashes become dots only where the culture's short date uses "/".
                strDateCreazione = NTSCDate(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_dtorcomm")).ToShortDateString.Replace("/", ".")
                Me.lbDataCreazione.Text = strDateCreazione
            End If

            ' Built from the same field as the date, with an "h" prefix before the short time.
            Me.lbOraCreazione.Text = "h" & NTSCDate(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_dtorcomm")).ToShortTimeString


            ' SelectedRtf inserts at the current selection; on a still empty box the stored RTF
            ' becomes the whole text.
            edCommento.SelectedRtf = NTSCStr(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_testo"))

            'Questo è Riservato solo per uso interno
            If NTSCStr(dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_riservato")) = "S" Then
                Me.lbInterno.Visible = True
            Else
                Me.lbInterno.Visible = False
            End If

            AggiornaInterfacciaLikeIt()
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Function

    ''' <summary>
    ''' Only votes are redrawn here; text, date and author stay as CompilaDati left them. Returns
    ''' True early before initialization ends, and False when the reload fails or throws.
    ''' </summary>
    Public Overridable Function AggiornaCommento() As Boolean
        Dim oCallParams As New CLE__CLDP

        Try

            If Not bCompleteInit Then
                Return True
            End If


            If Not oCleSoci.GetCommento(CType(lPostId, Integer), CType(lRigaComm, Integer), dsComm) Then
                Return False
            End If

            AggiornaInterfacciaLikeIt()


            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Both branches colour the same controls, including ceUser's inner labels, so the whole row
    ''' shares one background.
    ''' </summary>
    Public Overridable Sub SettaColoreSfondo(ByVal bAlt As Boolean)
        Try

            If Not bAlt Then
                lbBackLeft.BackColor = oMenu.oSocialColorBack
                lbDataCreazione.BackColor = oMenu.oSocialColorBack
                lbOraCreazione.BackColor = oMenu.oSocialColorBack
                edCommento.BackColor = oMenu.oSocialColorBack
                cmdDelete.Appearance.BackColor = oMenu.oSocialColorBack
                cmdSiPiace.Appearance.BackColor = oMenu.oSocialColorBack
                cmdNoPiace.Appearance.BackColor = oMenu.oSocialColorBack
                cmdForsePiace.Appearance.BackColor = oMenu.oSocialColorBack
                ceUser.lbAzienda.BackColor = oMenu.oSocialColorBack
                ceUser.lbBack.BackColor = oMenu.oSocialColorBack
                ceUser.lbNome.BackColor = oMenu.oSocialColorBack

            Else
                lbBackLeft.BackColor = oMenu.oSocialColorBackAlt
                lbDataCreazione.BackColor = oMenu.oSocialColorBackAlt
                lbOraCreazione.BackColor = oMenu.oSocialColorBackAlt
                edCommento.BackColor = oMenu.oSocialColorBackAlt
                cmdDelete.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdSiPiace.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdNoPiace.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdForsePiace.Appearance.BackColor = oMenu.oSocialColorBackAlt
                ceUser.lbAzienda.BackColor = oMenu.oSocialColorBackAlt
                ceUser.lbBack.BackColor = oMenu.oSocialColorBackAlt
                ceUser.lbNome.BackColor = oMenu.oSocialColorBackAlt
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The clicked link text, a file or web address, is handed to the parent form to open.
    ''' </summary>
    Public Overridable Sub edCommento_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles edCommento.LinkClicked
        'apro la risorsa (file o pagina web)
        Try


            oParent.NTSProcessStart(e.LinkText, "")

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' The box only grows: when the content needs more than its height plus 2, both box and control
    ''' grow by the gap. A 40-pixel box with 60-pixel content gets 22 more, reaching 62, and the
    ''' control also grows by 22.
    ''' </summary>
    Public Overridable Sub edCommento_ContentsResized(ByVal sender As Object, ByVal e As System.Windows.Forms.ContentsResizedEventArgs) Handles edCommento.ContentsResized, edCommento.ContentsResized
        'ottengo la differenza di altezza tra la dimensione originale e quella necessaria
        Dim iOldWidth As Integer
        'imposto l'altezza del textbox alla differenza tra i due calcoli più 2 piexel così viene eliminato il solo scroll verticale 
        Try

            If edCommento.Height < (e.NewRectangle.Height + 2) Then


                iOldWidth = e.NewRectangle.Height + 2 - edCommento.Height
                edCommento.Height = e.NewRectangle.Height + 2
                'aumento l'altezza della textbox e della form              
                Me.Height += iOldWidth
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' Together with the Click handler, the I-beam cursor shows only while the box has been clicked
    ''' and is still focused.
    ''' </summary>
    Public Overridable Sub edCommento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCommento.Leave
        Try

            edCommento.DeselectAll()
            edCommento.Cursor = Cursors.Default
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edCommento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCommento.Click
        Try

            edCommento.Cursor = Cursors.IBeam
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' The codes S, N and F passed to LikeIt match the spk_valore filters in
    ''' AggiornaInterfacciaLikeIt; a successful vote triggers a reload.
    ''' </summary>
    Public Overridable Sub cmdSiPiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiPiace.Click
        Try


            If Not oCleSoci.LikeIt(CType(lPostId, Integer), CType(lRigaComm, Integer), "S") Then
                Exit Sub
            End If

            AggiornaCommento()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdNoPiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNoPiace.Click
        Try

            If Not oCleSoci.LikeIt(CType(lPostId, Integer), CType(lRigaComm, Integer), "N") Then
                Exit Sub
            End If
            AggiornaCommento()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdForsePiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdForsePiace.Click
        Try

            If Not oCleSoci.LikeIt(CType(lPostId, Integer), CType(lRigaComm, Integer), "F") Then
                Exit Sub
            End If
            AggiornaCommento()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Colours are only swapped between oSocialColorButton and its hover shade, so a button given
    ''' any other back colour, such as the background set by SettaColoreSfondo, is left unchanged.
    ''' </summary>
    Public Overridable Sub PULSANTI_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSiPiace.MouseLeave, cmdNoPiace.MouseLeave, cmdForsePiace.MouseLeave
        Try

            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub PULSANTI_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSiPiace.MouseEnter, cmdNoPiace.MouseEnter, cmdForsePiace.MouseEnter
        Try

            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try


            ' The dialog defaults to No, so the comment is removed only on an explicit Yes.
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129865628229828002, "Sei davvero sicuro di voler cancellare il commento?")) = System.Windows.Forms.DialogResult.Yes Then
                'cancellazione commento

                oCleSoci.CancellaCommento(lPostId, lRigaComm)


                ' Dispose runs before the event, so handlers receive a sender that is already
                ' disposed; the event arguments are empty.
                Me.Dispose()
                RaiseEvent AggiornaPost(Me, New NTSEventArgs("", ""))
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Any exception here is ignored, so disposal never reports an error.
    ''' </summary>
    Public Overridable Sub NTSXXCOMM_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If oIstanza IsNot Nothing Then
                oIstanza.Abort()
                oIstanza = Nothing
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For each vote code S, N and F, the count of rows goes into the button text, the lit image
    ''' shows if the current user has a row with that code, and the tooltip lists the voters'
    ''' xx_descr or a single singular phrase when there are none. Three S rows, one by the user,
    ''' give text "3", the lit image and a header with three names.
    ''' </summary>
    Public Overridable Function AggiornaInterfacciaLikeIt() As Boolean
        Dim drRow() As DataRow
        Dim lRow As Integer
        Try

            Dim dtLike As DataTable = dsComm.Tables("SUPOSTLK")
            drRow = dtLike.Select("spk_valore = 'S'")
            cmdSiPiace.Text = NTSCStr(drRow.Length)
            ' CStrSQL quotes the user name so it can sit inside the DataTable.Select filter.
            If dtLike.Select("spk_valore = 'S' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                ImpostaImmagine(cmdSiPiace, oApp.ChildImageDir & "\mipiace_spento.png")
            Else
                ImpostaImmagine(cmdSiPiace, oApp.ChildImageDir & "\mipiace_acceso.png")
            End If

            If drRow.Length > 0 Then
                cmdSiPiace.ToolTip = oApp.Tr(Me, 130015922047992326, "Sono favorevoli:")


                For lRow = 0 To drRow.Length - 1

                    cmdSiPiace.ToolTip &= vbCrLf & NTSCStr(drRow(lRow).Item("xx_descr"))
                Next
            Else
                cmdSiPiace.ToolTip = oApp.Tr(Me, 130015922385398781, "Sono favorevole")
            End If


            drRow = dtLike.Select("spk_valore = 'N'")
            cmdNoPiace.Text = NTSCStr(drRow.Length)

            If dtLike.Select("spk_valore = 'N' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                ImpostaImmagine(cmdNoPiace, oApp.ChildImageDir & "\nonmipiace_spento.png")
            Else
                ImpostaImmagine(cmdNoPiace, oApp.ChildImageDir & "\nonmipiace_acceso.png")
            End If
            If drRow.Length > 0 Then
                cmdNoPiace.ToolTip = oApp.Tr(Me, 130015922377744050, "Sono contrari:")

                For lRow = 0 To drRow.Length - 1
                    cmdNoPiace.ToolTip &= vbCrLf & NTSCStr(drRow(lRow).Item("xx_descr"))
                Next
            Else
                cmdNoPiace.ToolTip = oApp.Tr(Me, 130015922393522169, "Sono contrario")
            End If


            drRow = dtLike.Select("spk_valore = 'F'")
            cmdForsePiace.Text = NTSCStr(drRow.Length)
            If dtLike.Select("spk_valore = 'F' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                ImpostaImmagine(cmdForsePiace, oApp.ChildImageDir & "\domanda_spento.png")
            Else
                ImpostaImmagine(cmdForsePiace, oApp.ChildImageDir & "\domanda_acceso.png")

            End If
            If drRow.Length > 0 Then
                cmdForsePiace.ToolTip = oApp.Tr(Me, 130015922435857518, "Sono indecisi:")

                For lRow = 0 To drRow.Length - 1
                    cmdForsePiace.ToolTip &= vbCrLf & NTSCStr(drRow(lRow).Item("xx_descr"))
                Next

            Else
                cmdForsePiace.ToolTip = oApp.Tr(Me, 130015922444293344, "Sono indeciso")
            End If



            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>Loads a vote button's image and disposes the one it replaces. NTSXXMESS uses it too.</summary>
    Friend Shared Sub ImpostaImmagine(ByVal oButton As NTSButton, ByVal strFile As String)
        Dim oOld As Drawing.Image = oButton.Image
        ' The new image is set before the old one is disposed, so the button never holds a
        ' disposed image.
        oButton.Image = Drawing.Image.FromFile(strFile)
        If oOld IsNot Nothing Then oOld.Dispose()
    End Sub

End Class
