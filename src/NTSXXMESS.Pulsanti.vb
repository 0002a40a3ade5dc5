' Button and toolbar handlers for a post control: liking, permissions, linked users,
' notifications, deletion, panel toggles and attachments. Each handler works on the shared post
' state (lPostId, dsTopic, arFile, arUser), calls a method of oCleSoci to change it, then usually
' redraws through AggiornaPost. The attachment handlers follow one shape: get a selection from a
' dialog, zoom or input box, build a row from the SUPOSTD table with a one-letter spd_tipo and
' fields for that type, pass it to AggiungiFileAPost, then call AggiornaPost(False). Modal forms
' come from NTSNewFormModal and are disposed in Finally, even when Init fails and the handler
' exits early. Every handler sends its exceptions to GestError instead of letting them propagate.
Imports BasicFrame
Imports BasicFrame.WinClient.UserInterface
Imports BasicFrame.WinClient.UserInterface.Forms
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Drawing
Imports System.ComponentModel
Imports SytaVan.CLN__STD
Imports System.Collections
Imports System.IO
Imports DevExpress.XtraBars

Partial Public Class NTSXXMESS
    Inherits NTSUserControl

#Region " Designer"
#End Region

    ''' <summary>
    ''' Hover highlight for the post's action buttons. The color is swapped only when the button
    ''' shows the normal social back color, so a button already in another color keeps it. This
    ''' handler never switches the color back.
    ''' </summary>
    Public Overridable Sub PULSANTI_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPermessi.MouseEnter, cmdAggDocu.MouseEnter, cmdAggUtenti.MouseEnter, cmdSiPiace.MouseEnter, cmdNoPiace.MouseEnter, cmdForsePiace.MouseEnter, cmdCommenta.MouseEnter, cmdNotifiche.MouseEnter
        Try
            With CType(sender, NTSButton)
                If .Appearance.BackColor = oMenu.oSocialColorBack Then
                    .Appearance.BackColor = oMenu.oSocialColorBackAlt
                End If
            End With
        Catch ex As Exception
            ' The message returned by GestError is not used; the handler just ends. The same
            ' pattern repeats in every handler below.
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the permissions dialog next to the button. The SUPOSTT table goes in ctlPar1 so the
    ''' dialog works on the post's own data, and dPar1/dPar2 carry the vertical and horizontal
    ''' screen position.
    ''' </summary>
    Public Overridable Sub cmdPermessi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPermessi.Click
        Dim oFrmPerm As FRMXXPERM = Nothing
        Try
            Dim cl As New CLE__CLDP
            oFrmPerm = NTSNewFormModal("FRMXXPERM")

            cl = New CLE__CLDP
            cl.ctlPar1 = dsTopic.Tables("SUPOSTT")
            ' The dialog goes 1 px below the button if its bottom stays above the parent's height;
            ' otherwise it goes 185 px above the button's top. Example: button Y=500, height 30,
            ' dialog 200, parent 800 gives 731 < 800, so dPar1=531. With Y=650 the sum is 881, so
            ' dPar1=465.
            If cmdPermessi.PointToScreen(New Point(0, 0)).Y + cmdPermessi.Height + 1 + oFrmPerm.Height < oParent.Height Then
                cl.dPar1 = cmdPermessi.PointToScreen(New Point(0, 0)).Y + cmdPermessi.Height + 1
            Else
                cl.dPar1 = cmdPermessi.PointToScreen(New Point(0, 0)).Y - 185
            End If

            ' Horizontal anchor is the button's screen centre. Example: X=100, width 80 gives
            ' dPar2=140.
            cl.dPar2 = cmdPermessi.PointToScreen(New Point(0, 0)).X + NTSCInt(cmdPermessi.Width / 2)
            ' Exit Sub here still runs Finally, so the form is disposed.
            If Not oFrmPerm.Init(oMenu, cl, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrmPerm.ShowDialog()

            ' SUPOSTT is saved whatever way the dialog was closed, because no dialog result is
            ' checked.
            oCleSoci.AggiornaPost(dsTopic.Tables("SUPOSTT"))

        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrmPerm Is Nothing Then
                oFrmPerm.Dispose()
            End If
            oFrmPerm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The three like buttons differ only in the code passed to LikeIt ("S", "N", "F"). The post is
    ''' redrawn with AggiornaPost(False) only when LikeIt returns True.
    ''' </summary>
    Public Overridable Sub cmdSiPiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiPiace.Click
        Try
            If oCleSoci.LikeIt(lPostId, 0, "S") Then
                AggiornaPost(False)
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdNoPiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNoPiace.Click
        Try
            If oCleSoci.LikeIt(lPostId, 0, "N") Then
                AggiornaPost(False)
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdForsePiace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdForsePiace.Click
        Try
            If oCleSoci.LikeIt(lPostId, 0, "F") Then
                AggiornaPost(False)
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows all comments. bLastComm is cleared before the refresh, and the control shrinks by the
    ''' hidden button's height so no empty strip is left. AggiornaPost is called with True, unlike
    ''' the like handlers.
    ''' </summary>
    Public Overridable Sub cmdTuttiMessaggi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTuttiComm.Click
        Try
            bLastComm = False
            cmdTuttiComm.Visible = False
            Me.Height = Me.Height - cmdTuttiComm.Height
            AggiornaPost(True)
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAggDocu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggDocu.Click
        Try
            ' CreaMenuPop does all the work; this click only starts it.
            CreaMenuPop()
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' cl starts empty. After the dialog, any DataTable it left in cl.ctlPar1 is read row by row,
    ''' and each opNome is passed to AggiungiUtente. When ctlPar1 is Nothing, no user is added.
    ''' </summary>
    Public Overridable Sub cmdAggUtenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggUtenti.Click
        Dim oFrm As FRMXXSELU
        Dim cl As New CLE__CLDP
        oFrm = Nothing
        Try
            oFrm = NTSNewFormModal("FRMXXSELU")

            If Not oFrm.Init(oMenu, cl, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrm.ShowDialog()

            If Not cl.ctlPar1 Is Nothing Then
                With DirectCast(cl.ctlPar1, DataTable)
                    For i As Integer = 0 To .Rows.Count - 1
                        AggiungiUtente(NTSCStr(.Rows(i)("opNome")))
                    Next
                End With
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrm Is Nothing Then
                oFrm.Dispose()
            End If
            oFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the attachments panel. The image is set to match the new state: hidden uses
    ''' espandi_riduci_allegati.png, shown uses the "2" variant.
    ''' </summary>
    Public Overridable Sub cmdEspandiFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEspandiFile.Click
        Try
            If pnRight.Visible Then
                pnRight.Visible = False
                ' Image.FromFile throws if the file is absent. The panel's visibility has already
                ' changed by then, and the exception goes to GestError.
                cmdEspandiFile.Image = Image.FromFile(oApp.ChildImageDir & "\espandi_riduci_allegati.png")
            Else
                pnRight.Visible = True
                cmdEspandiFile.Image = Image.FromFile(oApp.ChildImageDir & "\espandi_riduci_allegati2.png")
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle for the users panel, but here the "2" image goes with the hidden state, the
    ''' reverse of the attachments pairing.
    ''' </summary>
    Public Overridable Sub cmdEspandiUtenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEspandiUtenti.Click
        Try
            If pnLeft.Visible Then
                pnLeft.Visible = False
                cmdEspandiUtenti.Image = Image.FromFile(oApp.ChildImageDir & "\espandi_riduci_utenti2.png")
            Else
                pnLeft.Visible = True
                cmdEspandiUtenti.Image = Image.FromFile(oApp.ChildImageDir & "\espandi_riduci_utenti.png")
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' The confirmation defaults to No, so only an explicit Yes deletes the post together
            ' with its comments and files.
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129865628229828002, "Sei davvero sicuro di voler cancellare il post, tutti i commenti e i file allegati?")) = Windows.Forms.DialogResult.Yes Then
                oCleSoci.CancellaPost(lPostId, oMenu.getSocialFilesDir)
                ' The control disposes itself before raising the two events, so listeners get an
                ' already disposed sender and must not use it except to drop it.
                Me.Dispose()
                RaiseEvent AggiornamentoInterfaccia(Me, New NTSEventArgs("", ""))
                RaiseEvent ForzaAggiornamentoPost(Me, New NTSEventArgs("", ""))
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Notification settings. User names are joined with commas and the trailing comma is cut off.
    ''' Example: users u1 and u2 give "u1,u2," then "u1,u2", split into two names. With no users,
    ''' Nothing is passed.
    ''' </summary>
    Public Overridable Sub cmdNotifiche_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNotifiche.Click
        Try
            Dim cl As New CLE__CLDP
            Dim strNames As String = ""
            For i As Integer = 0 To arUser.Count - 1
                strNames &= DirectCast(arUser(i), NTSXXUSER).strUser & ","
            Next

            ' The post's current notification settings are loaded into dsTopic before
            ' PreparaDatiConfigNotifichePost runs, so the preparation works on loaded data.
            oCleSoci.GetNotificheTopic(lPostId, dsTopic)

            If strNames.Length > 0 Then
                strNames = strNames.Remove(strNames.Length - 1)
                oCleSoci.PreparaDatiConfigNotifichePost(strNames.Split(","c), dsTopic)
            Else
                oCleSoci.PreparaDatiConfigNotifichePost(Nothing, dsTopic)
            End If

            cl.ctlPar1 = dsTopic.Tables("SUPOSTN")

            ' RunChild opens FRMXXNOTP with the SUPOSTN table in ctlPar1; the loop below runs
            ' after it returns.
            oMenu.RunChild("SytaVan", "FRMXXNOTP", "", oParent.DittaCorrente, "", "BNXXSOCI", cl, "", True, True)


            ' Every SUPOSTN row is stamped with this post's id before saving, including rows the
            ' child form may have added without it.
            For i As Integer = 0 To dsTopic.Tables("SUPOSTN").Rows.Count - 1
                dsTopic.Tables("SUPOSTN").Rows(i)("sn_postid") = lPostId
            Next

            oCleSoci.SalvaConfigNotifichePost(dsTopic.Tables("SUPOSTN"))

        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Called when an attached file control asks to be removed. The sender is found by reference in
    ''' arFile, and that index is used to read spd_riga from the SUPOSTD row at the same position,
    ''' so arFile and SUPOSTD rows must stay in the same order.
    ''' </summary>
    Public Overridable Sub FILE_Rimosso(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Dim i As Integer
            Dim idSpd As Integer = -1
            For i = 0 To arFile.Count - 1
                If arFile(i) Is sender Then
                    idSpd = NTSCInt(dsTopic.Tables("SUPOSTD").Rows(i)("spd_riga"))
                    Exit For
                End If
            Next
            ' If the sender is not found, or its row number is negative, nothing is removed. When
            ' it is found, Exit For leaves i at the matching index for RemoveAt.
            If idSpd < 0 Then
                Exit Sub
            End If
            arFile.RemoveAt(i)
            oCleSoci.CancellaFile(lPostId, idSpd, oMenu.getSocialFilesDir)

            ' After a removal the post is redrawn with AggiornaPost(True).
            AggiornaPost(True)
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Attaches a local file. A hidden temporary NTSXXFILE is put in pnFill and given the chosen
    ''' path through NTSSetParam (strPar1 path, bPar5 True). Its resulting strFile and strId are
    ''' copied into the row as spd_path and spd_idfile, and the control is then disposed.
    ''' </summary>
    Public Overridable Sub tlbFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbFile.ItemClick
        Dim cl As New CLE__CLDP
        Try
            fdSelectFile = New NTSOpenFileDialog
            fdSelectFile.oMenu = oMenu
            If fdSelectFile.ShowDialog = DialogResult.OK Then
                ' NewRow only gives the row SUPOSTD's schema; the row is not added to the table
                ' here but handed to AggiungiFileAPost.
                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                dr("spd_tipo") = "F"

                Dim ctlTmp As New NTSXXFILE()
                Me.pnFill.Controls.Add(ctlTmp)
                ctlTmp.Visible = False
                cl.strPar1 = fdSelectFile.FileName
                cl.strPar2 = ""
                cl.bPar5 = True
                ctlTmp.NTSSetParam(oMenu, "", "BNXXNEWT", cl)
                dr("spd_path") = ctlTmp.strFile
                dr("spd_idfile") = ctlTmp.strId
                ctlTmp.Dispose()

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)
            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches a web link. The dialog gets no parameters, only oCleSoci through InitEntity. A "W"
    ''' row holding the typed link is built only when the dialog sets bOk.
    ''' </summary>
    Public Overridable Sub tlbWeb_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWeb.ItemClick
        Dim oFrm As FRMXXWEBP = Nothing
        Try
            oFrm = NTSNewFormModal("FRMXXWEBP")
            If Not oFrm.Init(oMenu, Nothing, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrm.InitEntity(oCleSoci)
            oFrm.ShowDialog()
            If oFrm.bOk Then

                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "W"
                    .Item("spd_path") = oFrm.edSiteLink.Text
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrm Is Nothing Then
                oFrm.Dispose()
            End If
            oFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Attaches a document picked in FRMXXSELD. The strPar1 code ("G" here, "O" and "D" in the next
    ''' two handlers) matches the spd_tipo stored. The document key comes from the form's fields
    ''' through NTSCInt, so a non-numeric year or number is stored as whatever NTSCInt returns for
    ''' it.
    ''' </summary>
    Public Overridable Sub tlbOfferte_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOfferte.ItemClick
        Dim oFrm As FRMXXSELD = Nothing
        Dim cl As New CLE__CLDP
        Try
            oFrm = NTSNewFormModal("FRMXXSELD")
            cl.strPar1 = "G"
            If Not oFrm.Init(oMenu, cl, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrm.InitEntity(oCleSoci)
            oFrm.ShowDialog()
            If oFrm.bOk Then

                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "G"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_tipork") = oFrm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(oFrm.edAnno.Text)
                    .Item("spd_serie") = oFrm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(oFrm.edNumero.Text)
                    ' Only this "G" attachment stores a revision; the "O" and "D" handlers leave
                    ' spd_vers unset.
                    .Item("spd_vers") = NTSCInt(oFrm.edRevisione.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrm Is Nothing Then
                oFrm.Dispose()
            End If
            oFrm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the previous handler with code "O", without the revision field.
    ''' </summary>
    Public Overridable Sub tlbOrdini_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdini.ItemClick
        Dim oFrm As FRMXXSELD = Nothing
        Dim cl As New CLE__CLDP
        Try
            oFrm = NTSNewFormModal("FRMXXSELD")
            cl.strPar1 = "O"
            If Not oFrm.Init(oMenu, cl, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrm.InitEntity(oCleSoci)
            oFrm.ShowDialog()
            If oFrm.bOk Then

                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "O"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_tipork") = oFrm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(oFrm.edAnno.Text)
                    .Item("spd_serie") = oFrm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(oFrm.edNumero.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrm Is Nothing Then
                oFrm.Dispose()
            End If
            oFrm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same flow with code "D", without the revision field.
    ''' </summary>
    Public Overridable Sub tlbDocumenti_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDocumenti.ItemClick
        Dim oFrm As FRMXXSELD = Nothing
        Dim cl As New CLE__CLDP
        Try
            oFrm = NTSNewFormModal("FRMXXSELD")
            cl.strPar1 = "D"
            If Not oFrm.Init(oMenu, cl, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            oFrm.InitEntity(oCleSoci)
            oFrm.ShowDialog()
            If oFrm.bOk Then

                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "D"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_tipork") = oFrm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(oFrm.edAnno.Text)
                    .Item("spd_serie") = oFrm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(oFrm.edNumero.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not oFrm Is Nothing Then
                oFrm.Dispose()
            End If
            oFrm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Attaches a customer account. strIn is preset to "0" so that a zoom closed without a choice
    ''' leaves zero and nothing is attached. A non-zero result becomes spd_conto.
    ''' </summary>
    Public Overridable Sub tlbClie_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbClienti.ItemClick
        Dim clPar As New CLE__PATB
        Try
            oParent.NTSZOOM.strIn = "0"
            clPar.bTipoProposto = True
            oParent.NTSZOOM.ZoomStrIn("ZOOMANAGRAC", oParent.DittaCorrente, clPar)
            If NTSCInt(oParent.NTSZOOM.strIn) <> 0 Then
                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "C"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_conto") = NTSCInt(oParent.NTSZOOM.strIn)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches an item. strIn is preset to "" because item codes are strings, and an empty result
    ''' means no choice. The zoom shows a grid and is given item type "N".
    ''' </summary>
    Public Overridable Sub tlbArticoli_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbArticoli.ItemClick
        Dim clPar As New CLE__PATB
        Try
            oParent.NTSZOOM.strIn = ""
            clPar.bVisGriglia = True
            clPar.strTipoArticolo = "N"
            oParent.NTSZOOM.ZoomStrIn("ZOOMARTICO", oParent.DittaCorrente, clPar)
            If oParent.NTSZOOM.strIn <> "" Then
                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "A"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_codart") = oParent.NTSZOOM.strIn
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Links a WSS question by number. Empty input does nothing. Non-numeric input and an id with
    ''' no matching rows each show an error. When GetWss returns False the handler exits with no
    ''' message of its own.
    ''' </summary>
    Public Overridable Sub tlbWss_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWss.ItemClick
        Dim idSpd As String
        Dim dt As DataTable = Nothing
        Try
            idSpd = oApp.InputBoxNew(oApp.Tr(Me, 130101557982509095, "Quesito di WSS da collegare"), "")
            If idSpd <> "" Then
                If Not IsNumeric(idSpd) Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101590471984809, "Non è stato indicato un quesito valido"))
                    Exit Sub
                End If
                If Not oCleSoci.GetWss(oParent.DittaCorrente, NTSCInt(idSpd), dt) Then
                    Exit Sub
                End If
                ' dt is read only after GetWss returns True, so the code relies on GetWss filling
                ' it in that case.
                If dt.Rows.Count = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101560447809685, "Non è stato indicato un quesito esistente"))
                    Exit Sub
                End If
                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "S"
                    .Item("codditt") = oParent.DittaCorrente
                    ' The question number goes in the generic spd_int1 column.
                    .Item("spd_int1") = NTSCInt(idSpd)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches a lead, like the customer case: strIn preset to "0" and zero means no choice. Here
    ''' the zoom string is written to spd_int1 without NTSCInt, and clPar keeps its defaults.
    ''' </summary>
    Public Overridable Sub tlbLead_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbLead.ItemClick
        Dim clPar As New CLE__PATB
        Try
            oParent.NTSZOOM.strIn = "0"
            oParent.NTSZOOM.ZoomStrIn("ZOOMLEADS", oParent.DittaCorrente, clPar)
            If NTSCInt(oParent.NTSZOOM.strIn) <> 0 Then
                Dim dr As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dr
                    .Item("spd_tipo") = "L"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_int1") = oParent.NTSZOOM.strIn
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dr)
                AggiornaPost(False)

            End If
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
