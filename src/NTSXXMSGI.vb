''' <summary>
''' A user control that shows one message as a tile: the message text, when it was sent, up to two
''' other participants, and buttons to open or delete it. NTSSetParam must run first, because it
''' stores the menu, the app, the parent form and the call parameters, and then calls IstanziaBE.
''' IstanziaBE creates the social entity, loads the message whose id is in dPar1 into dsMess, and
''' fills the tile through CompilaDati. The open and delete handlers both use lMsg and report to the
''' hosting form through the CambioFocus and MessaggioCancellato events.
''' </summary>
Public Class NTSXXMSGI
    Inherits NTSUserControl

    Public Event CambioFocus As NTSEventHandler
    Public Event MessaggioCancellato As NTSEventHandler

    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI
    Public dsMess As DataSet
    Public oParent As FRM__CHIL

    Public strChiamante As String
    ''' <summary>
    ''' Message id taken from oCallParams.dPar1 in IstanziaBE; cmdApri_Click and cmdCancella_Click
    ''' act on this value.
    ''' </summary>
    Public lMsg As Integer

    ''' <summary>
    ''' Registered as the entity's RemoteEvent handler so that entity events are passed on to the
    ''' parent form; any exception is logged here and not rethrown.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            oApp = oMenu.oApp

            strNomeCampo = NomeCampo

            ' oParent must be set before IstanziaBE runs, because IstanziaBE reads the parent's
            ' remoting settings and script.
            oParent = Me.FindForm()
            strChiamante = ChildChiamante
            oCallParams = Param

            Me.Dock = DockStyle.Top

            ' Creazione dell'Entity
            IstanziaBE()

            ' COLORI
            cmdApri.Appearance.BackColor = oMenu.oSocialColorBack
            cmdCancella.Appearance.BackColor = oMenu.oSocialColorBack
            lbAltri.BackColor = oMenu.oSocialColorBack
            lbBackTop.BackColor = oMenu.oSocialColorBack
            lbDataCreazione.BackColor = oMenu.oSocialColorBack
            lbMsg.BackColor = oMenu.oSocialColorBack

            lbAltri.ForeColor = oMenu.oSocialColorText
            lbBackTop.ForeColor = oMenu.oSocialColorText
            lbDataCreazione.ForeColor = oMenu.oSocialColorText
            lbMsg.ForeColor = oMenu.oSocialColorText

            lbBarraSotto.BackColor = oMenu.oSocialColorText

        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub IstanziaBE()
        Try
            Dim strError As String = ""
            Dim objBE As Object = Nothing

            ' If the DLL cannot be loaded, the error is shown and the method returns with oCleSoci
            ' still unset.
            If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", objBE, strError, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strError))
                Exit Sub
            End If

            oCleSoci = objBE

            oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)

            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then
                Exit Sub
            End If

            ' The handler is attached only after Init succeeds.
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            lMsg = CLN__STD.NTSCInt(oCallParams.dPar1)
            ' GetMessaggio fills dsMess by reference; CompilaDati expects it to hold the ULTMSG
            ' and USER tables and is called only when this returns True.
            If Not oCleSoci.GetMessaggio(CLN__STD.NTSCInt(oCallParams.dPar1), dsMess) Then
                Exit Sub
            End If

            CompilaDati()

        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Function CompilaDati() As Boolean
        Try
            Dim oPar As New CLE__CLDP
            Dim aDsUserRow() As DataRow

            ' Messaggio e data
            If dsMess.Tables("ULTMSG").Rows.Count > 0 Then
                lbMsg.Text = CLN__STD.NTSCStr(dsMess.Tables("ULTMSG").Rows(0).Item("msg"))

                Dim dataCreazione As DateTime = CLN__STD.NTSCDate(dsMess.Tables("ULTMSG").Rows(0).Item("datamsg"))
                ' Days are compared as short date strings, so only the calendar date counts. A
                ' message from yesterday at 23:50 matches on AddDays(1) and shows "Ieri".
                If dataCreazione.ToShortDateString = Now.ToShortDateString Then
                    lbDataCreazione.Text = oApp.Tr(Me, 129907039217954672, "Oggi") & vbCrLf
                ElseIf dataCreazione.AddDays(1).ToShortDateString = Now.ToShortDateString Then
                    lbDataCreazione.Text = oApp.Tr(Me, 129907039695745766, "Ieri") & vbCrLf
                ElseIf dataCreazione.AddDays(2).ToShortDateString = Now.ToShortDateString Then
                    lbDataCreazione.Text = oApp.Tr(Me, 129907039790897753, "L'altro ieri") & vbCrLf
                Else
                    lbDataCreazione.Text = CLN__STD.NTSCDate(dsMess.Tables("ULTMSG").Rows(0).Item("datamsg")).ToShortDateString.Replace("/", ".") & vbCrLf
                End If
                ' The hour is not padded, but the minute is, so 9:05 becomes "h9.05".
                lbDataCreazione.Text &= "h" & dataCreazione.Hour & "." & dataCreazione.Minute.ToString("00")
            End If

            ' Primo user control
            aDsUserRow = dsMess.Tables("USER").Select("nome <> " & CLN__STD.CStrSQL(oApp.User.Nome))
            If aDsUserRow.Length > 0 Then
                oPar.strPar1 = CLN__STD.NTSCStr(aDsUserRow(0).Item("nome"))
                oPar.bPar1 = True
                ' The same oPar instance is used again for ceUser2, with strPar1 reassigned before
                ' that call.
                ceUser.NTSSetParam(oMenu, "", "BNXXMSGI", oPar)
            Else
                ceUser.Visible = False
            End If

            ' Secondo user control
            If aDsUserRow.Length > 1 Then
                oPar.strPar1 = CLN__STD.NTSCStr(aDsUserRow(1).Item("nome"))
                oPar.bPar1 = True
                ceUser2.NTSSetParam(oMenu, "", "BNXXMSGI", oPar)
            Else
                ceUser2.Visible = False
            End If

            ' Terzo ed eventuale user control
            If aDsUserRow.Length > 2 Then
                ' Subtraction binds tighter than &, so the count is worked out before it is joined
                ' to the text. With five other users, ceUser and ceUser2 show two of them and the
                ' label reads "e altri 3".
                lbAltri.Text = oApp.Tr(Me, 128957550839915031, "e altri") & " " & aDsUserRow.Length - 2
            Else
                lbAltri.Visible = False
            End If

            ' Cancella
            cmdCancella.Visible = oApp.User.CodGruppo = 0 OrElse dsMess.Tables("USER").Select("emd_riga = 1 AND nome = " & CLN__STD.CStrSQL(oApp.User.Nome)).Length = 1

            Return True
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub PULSANTI_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApri.MouseLeave
        Try
            ' Restores the normal button colour only if the hover colour is set, so any other
            ' colour is left as it is.
            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton
            End If
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub PULSANTI_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApri.MouseEnter
        Try
            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver
            End If
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdApri_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApri.Click
        Dim oPar As New CLE__CLDP
        Dim sOpzioni As String = ""
        Try
            ' Pulisco gli altri messaggi
            RaiseEvent CambioFocus(Me, New NTSEventArgs("", ""))

            oPar.dPar1 = lMsg

            ' Apro il messaggio
            sOpzioni = ceUser.lbNome.Text
            oMenu.RunChild("SytaVan", "FRMSUMESS", sOpzioni, oParent.DittaCorrente, "", "BNSUMESS", oPar, "", False, True)
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdCancella_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancella.Click
        Try
            ' No is the default choice, so pressing Enter does not delete the message.
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130427116819272401, "Procedere con l'eliminazione del messaggio?" & vbCrLf & "Il messaggio sarà eliminato definitivamente e nessuno potrà più consultarlo!")) = DialogResult.Yes Then
                If Not oCleSoci.CancellaMessaggio(lMsg) Then
                    Exit Sub
                Else
                    ' Raised only after CancellaMessaggio returns True. The control does not
                    ' remove itself, so the hosting form must handle this event.
                    RaiseEvent MessaggioCancellato(Me, New NTSEventArgs("", ""))
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Dim strError As String
            strError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
