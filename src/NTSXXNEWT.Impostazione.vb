' Drives a control for composing a new social topic, with its recipients (users and lists) and its
' attachments (files, web links). NTSSetParam must run first: it stores the menu, application and
' parent form, builds in-memory tables for users and attachments, loads and initialises the social
' entity, applies the theme colours and picks one of two layouts. When IsBis() is true the
' read-only grids show recipients and attachments, and the scroll panels are disposed. Otherwise
' the grids are disposed and every child control gets drag-and-drop handlers. Selection callbacks
' record the chosen user, list or file in fields that the delete buttons later read.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Windows.Forms
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP

Partial Public Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl


    ''' <summary>
    ''' Hooked to the entity's RemoteEvent once Init has succeeded, and forwards each event
    ''' unchanged to the parent form. Any exception is logged through GestError and not rethrown, so
    ''' a failing handler never reaches the entity.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the whole control and may be called only once: a second call would add a second
    ''' "USER" table to dsUser, and DataTableCollection.Add throws on a duplicate name. Any
    ''' exception is logged, which leaves the control half initialised.
    ''' </summary>
    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)

        Try

            ' Filled through SocialLeggiDefault further down; its first row supplies the default
            ' permission flags for the new topic.
            Dim dtUsers As DataTable = Nothing

            oMenu = Menu
            oApp = oMenu.oApp

            strNomeCampo = NomeCampo
            ' FindForm returns Nothing while the control is not yet on a form, and the entity
            ' setup below reads bRemoting, the remote server and port, and NTSScript from this
            ' parent.
            oParent = FindForm()
            strChiamante = ChildChiamante

            dsUser.Tables.Add("USER")
            ' xx_tag is typed Object so a row can carry any key; cmdCancUser_Click matches rows by
            ' calling Equals on this column.
            dsUser.Tables("USER").Columns.Add("xx_tag", GetType(Object))
            dsUser.Tables("USER").Columns.Add("xx_user", GetType(String))
            dsUser.Tables("USER").AcceptChanges()

            grvUser.NTSSetParam(oMenu, oApp.Tr(Me, 130391094283381397, "griglia utenti"))
            xx_user.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130391094302283338, "Utenti"), 0, True, True)
            ' The grid is read-only and disabled, so its rows change only through code such as
            ' cmdCancUser_Click.
            grvUser.NTSAllowDelete = False
            grvUser.NTSAllowInsert = False
            grvUser.NTSAllowUpdate = False
            grvUser.Enabled = False
            dcUser.DataSource = dsUser.Tables("USER")
            grUser.DataSource = dcUser

            dsFile.Tables.Add("FILE")
            dsFile.Tables("FILE").Columns.Add("xx_tag", GetType(Object))
            dsFile.Tables("FILE").Columns.Add("xx_file", GetType(String))
            dsFile.Tables("FILE").AcceptChanges()

            grvFile.NTSSetParam(oMenu, oApp.Tr(Me, 130390897034132692, "griglia allegati"))
            xx_file.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130390947162438089, "Allegato"), 0, True, True)
            grvFile.NTSAllowDelete = False
            grvFile.NTSAllowInsert = False
            grvFile.NTSAllowUpdate = False
            grvFile.Enabled = False
            dcFile.DataSource = dsFile.Tables("FILE")
            grFile.DataSource = dcFile


            Dim strErrore As String = ""
            Dim obj As Object = Nothing
            ' Creates the entity object into obj by the two names given. On failure the error is
            ' shown and the method returns before theming and layout, so the control stays
            ' unstyled.
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", obj, strErrore, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strErrore))
                Exit Sub
            End If

            oCleSoci = obj

            oParent.bRemoting = Menu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)

            ' Init failure exits without any message, and the RemoteEvent handler below is then
            ' never attached.
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then

                Exit Sub

            End If

            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            ' Every label and button takes the menu's social colours; buttons get a second
            ' background colour as well.
            lbBackColor1.BackColor = oMenu.oSocialColorBack
            lbBackColor2.BackColor = oMenu.oSocialColorBack
            lbBackColor3.BackColor = oMenu.oSocialColorBack
            lbBackColor4.BackColor = oMenu.oSocialColorBack
            lbBackColor5.BackColor = oMenu.oSocialColorBack
            lbBackColor7.BackColor = oMenu.oSocialColorBack
            lbBack6.BackColor = oMenu.oSocialColorBack
            lbInfoUtenti.BackColor = oMenu.oSocialColorBack

            edMessaggio.BackColor = oMenu.oSocialColorBackAlt
            edMessaggio.ForeColor = oMenu.oSocialColorText

            cmdAggDocu.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAggUser.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAggLista.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAnnulla.Appearance.BackColor = oMenu.oSocialColorBack
            cmdCancFile.Appearance.BackColor = oMenu.oSocialColorBack
            cmdCancUser.Appearance.BackColor = oMenu.oSocialColorBack
            cmdColore.Appearance.BackColor = oMenu.oSocialColorBack
            cmdConferma.Appearance.BackColor = oMenu.oSocialColorBack
            cmdFont.Appearance.BackColor = oMenu.oSocialColorBack
            cmdPermessi.Appearance.BackColor = oMenu.oSocialColorBack
            cmdNotifiche.Appearance.BackColor = oMenu.oSocialColorBack

            cmdAggDocu.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdAggUser.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdAggLista.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdAnnulla.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdCancFile.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdCancUser.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdColore.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdConferma.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdFont.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdPermessi.Appearance.BackColor2 = oMenu.oSocialColorBackAlt

            cmdAggDocu.ForeColor = oMenu.oSocialColorText
            cmdAggUser.ForeColor = oMenu.oSocialColorText
            cmdAggLista.ForeColor = oMenu.oSocialColorText
            cmdAnnulla.ForeColor = oMenu.oSocialColorText
            cmdCancFile.ForeColor = oMenu.oSocialColorText
            cmdCancUser.ForeColor = oMenu.oSocialColorText
            cmdColore.ForeColor = oMenu.oSocialColorText
            cmdConferma.ForeColor = oMenu.oSocialColorText
            cmdFont.ForeColor = oMenu.oSocialColorText
            cmdPermessi.ForeColor = oMenu.oSocialColorText

            ' IsBis() chooses between the grid layout (this branch) and the drag-and-drop layout
            ' (Else). Later handlers tell the two apart by whether grUser is Nothing.
            If IsBis() Then
                cmdFont.Visible = False
                cmdColore.Visible = False
                cmdAggLista.Visible = True

                ' grFile moves to pnRight before the scroll containers below are disposed, because
                ' disposing a WinForms control also disposes its child controls.
                grFile.Parent = pnRight

                lbBackColor4.Dispose()
                lbBackColor4 = Nothing
                lbBackColor7.Dispose()
                lbBackColor7 = Nothing
                vScrollFile.Dispose()
                vScrollFile = Nothing
                pnFileScroll.Dispose()
                pnFileScroll = Nothing
                pnFileFill.Dispose()
                pnFileFill = Nothing

                grFile.Dock = DockStyle.Fill
                ' The width is set after docking to Fill, so the single column spans the whole
                ' grid.
                xx_file.Width = grFile.Width


                grvFile.MinRowHeight = 30

                ' The popup menu is built and its item visibility set before it is attached to
                ' cmdAggDocu, so the button never gets a missing or stale menu.
                CreaMenuPop()
                VisibilitaMenu()
                cmdAggDocu.NTSContextMenu = NTSMenu

                lbInfoUtenti.Text = oApp.Tr(Me, 130391112297410737, "Il messaggio sarà visibile da tutti." & vbCrLf & "Per limitare l'accesso a solo alcuni utenti selezionare gli utenti o le liste che li contengono.")
                lbInfoUtenti.Parent = pnLeft
                lbInfoUtenti.BackColor = Color.Transparent

                grUser.Parent = pnLeft

                lbBackColor5.Dispose()
                lbBackColor5 = Nothing
                lbBack6.Dispose()
                lbBack6 = Nothing
                vScrollUser.Dispose()
                vScrollUser = Nothing
                pnUserScroll.Dispose()
                pnUserScroll = Nothing
                pnUserFill.Dispose()
                pnUserFill = Nothing

                ' The user grid starts hidden, with the info label in its place, because the topic
                ' is visible to everyone until recipients are chosen.
                grUser.Visible = False
                grUser.Dock = DockStyle.Fill
                xx_user.Width = grUser.Width

                grvUser.MinRowHeight = 30

                lbBackColor1.Dispose()
                lbBackColor1 = Nothing
                lbBackColor2.Dispose()
                lbBackColor2 = Nothing
                lbBackColor3.Dispose()
                lbBackColor3 = Nothing


            Else

                cmdApriFile.Visible = False
                cmdAggLista.Visible = False

                ' In this layout both grids and their columns are disposed and set to Nothing;
                ' cmdCancUser_Click checks grUser for Nothing to choose its path.
                xx_user.Dispose()
                xx_user = Nothing
                grvUser.Dispose()
                grvUser = Nothing
                grUser.Dispose()
                grUser = Nothing

                xx_file.Dispose()
                xx_file = Nothing
                grvFile.Dispose()
                grvFile = Nothing
                grFile.Dispose()
                grFile = Nothing

                ' Drag-and-drop is wired only in this layout. Controls added to the tree after
                ' this call get no handlers.
                AgganciaEventi(Me)

            End If

            oCallParams = Param

            Dock = System.Windows.Forms.DockStyle.Top

            ' The entity prepares dsTopic; the lines below assume it has a SUPOSTT table with at
            ' least one row.
            oCleSoci.InizializzaNuovoTopic(dsTopic)

            oMenu.SocialLeggiDefault(dtUsers)

            ' Copies the comment, like and edit permission defaults from the first default row. If
            ' dtUsers has no rows, the indexing throws, the catch logs it, and the image flip
            ' below is skipped.
            dsTopic.Tables("SUPOSTT").Rows(0)("spt_cancomm") = dtUsers.Rows(0)("spt_cancomm")
            dsTopic.Tables("SUPOSTT").Rows(0)("spt_canilike") = dtUsers.Rows(0)("spt_canilike")
            dsTopic.Tables("SUPOSTT").Rows(0)("spt_canmodi") = dtUsers.Rows(0)("spt_canmodi")

            ' RotateFlip mirrors the image in place, so running it a second time on the same image
            ' would undo the mirroring.
            imgUserContrai.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)


        Catch ex As Exception

            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first and gives each control AllowDrop plus both drag handlers.
    ''' When an exception is caught, the function falls through and returns the Boolean default
    ''' False.
    ''' </summary>
    Public Overridable Function AgganciaEventi(ByVal oControl As Control) As Boolean

        Try

            oControl.AllowDrop = True
            AddHandler oControl.DragDrop, AddressOf NTSXXNEWT_DragDrop
            AddHandler oControl.DragEnter, AddressOf NTSXXNEWT_DragEnter

            Dim ino As Integer

            For ino = 0 To oControl.Controls.Count - 1
                AgganciaEventi(oControl.Controls(ino))
            Next

            Return True

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Function

    ''' <summary>
    ''' Sets the drag effect from the first format found, in this order: user, list, file object,
    ''' shell file names ("FileNameW"), browser URL ("text/x-moz-url"). For a user, list or file
    ''' already present, only the matching delete button accepts the drop, as a removal. For one not
    ''' yet present, any control accepts it, including the delete button. Example: user "A" already
    ''' added shows Link over cmdCancUser and None elsewhere.
    ''' </summary>
    Public Overridable Sub NTSXXNEWT_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Try

            ' Users and lists share cmdCancUser as their delete target, while files use
            ' cmdCancFile.
            If e.Data.GetDataPresent(GetType(NTSXXUSER)) Then

                If EsisteUtente(DirectCast(e.Data.GetData(GetType(NTSXXUSER)), NTSXXUSER).strUser) Then

                    If sender Is cmdCancUser Then

                        e.Effect = DragDropEffects.Link

                    Else

                        e.Effect = DragDropEffects.None

                    End If

                Else

                    e.Effect = DragDropEffects.Link

                End If

            ElseIf e.Data.GetDataPresent(GetType(NTSXXLISR)) Then
                If EsisteLista(DirectCast(e.Data.GetData(GetType(NTSXXLISR)), NTSXXLISR).lLista) Then

                    If sender Is cmdCancUser Then

                        e.Effect = DragDropEffects.Link

                    Else

                        e.Effect = DragDropEffects.None

                    End If

                Else

                    e.Effect = DragDropEffects.Link

                End If

            ElseIf e.Data.GetDataPresent(GetType(NTSXXFILE)) Then
                If EsisteFile(DirectCast(e.Data.GetData(GetType(NTSXXFILE)), NTSXXFILE).strId) Then

                    If sender Is cmdCancFile Then

                        e.Effect = DragDropEffects.Link

                    Else

                        e.Effect = DragDropEffects.None

                    End If

                Else

                    e.Effect = DragDropEffects.Link

                End If

            ElseIf e.Data.GetDataPresent("FileNameW") Then
                e.Effect = DragDropEffects.Link
            ElseIf e.Data.GetDataPresent("text/x-moz-url") Then
                e.Effect = DragDropEffects.Link
            End If

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Follows the same format order as NTSXXNEWT_DragEnter. An item is removed only when it is
    ''' already present and dropped on its delete button; every other drop adds it.
    ''' </summary>
    Public Overridable Sub NTSXXNEWT_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Try

            If e.Data.GetDataPresent(GetType(NTSXXUSER)) Then

                Dim oUser As NTSXXUSER = DirectCast(e.Data.GetData(GetType(NTSXXUSER)), NTSXXUSER)

                If EsisteUtente(oUser.strUser) AndAlso sender Is cmdCancUser Then

                    CancellaUtente(oUser.strUser)

                Else

                    AggiungiUtente(oUser.strUser)

                End If

            ElseIf e.Data.GetDataPresent(GetType(NTSXXLISR)) Then
                Dim oLista As NTSXXLISR = DirectCast(e.Data.GetData(GetType(NTSXXLISR)), NTSXXLISR)

                If EsisteLista(oLista.lLista) AndAlso sender Is cmdCancUser Then

                    CancellaLista(oLista.lLista)

                Else

                    AggiungiLista(oLista.lLista)

                End If

            ElseIf e.Data.GetDataPresent(GetType(NTSXXFILE)) Then
                Dim oFile As NTSXXFILE = DirectCast(e.Data.GetData(GetType(NTSXXFILE)), NTSXXFILE)

                If EsisteFile(oFile.strId) AndAlso sender Is cmdCancFile Then

                    CancellaFile(oFile)

                Else

                    AggiungiFile(oFile.strFile, oFile.strId)

                End If
            ElseIf e.Data.GetDataPresent("FileNameW") Then
                ' Only the first dropped path is used; dragging three files from the shell adds
                ' just the first.
                Dim aNomiFile As Array = DirectCast(e.Data.GetData("FileNameW"), Array)

                If aNomiFile.Length > 0 Then

                    AggiungiFile(NTSCStr(aNomiFile.GetValue(0)), "")

                End If
            ElseIf e.Data.GetDataPresent("text/x-moz-url") Then
                ' The URL is read from the "UnicodeText" format rather than from the format that
                ' was tested; an empty string is ignored.
                Dim strWebUrl As String = NTSCStr(e.Data.GetData("UnicodeText"))

                If strWebUrl.Length > 0 Then

                    AggiungiWeb(strWebUrl)

                End If
            End If

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' RimuoviFile, RimuoviLista and RimuoviUser are callbacks whose sender is the item itself. The
    ''' last two cast it, so a sender of another type raises an exception that is logged.
    ''' </summary>
    Public Overridable Sub RimuoviFile(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            CancellaFile(sender)

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub RimuoviLista(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            CancellaLista(DirectCast(sender, NTSXXLISR).lLista)

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub RimuoviUser(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            CancellaUtente(DirectCast(sender, NTSXXUSER).strUser)

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Stores the clicked item as the current selection, either a list id or a user name with the
    ''' other cleared, for cmdCancUser_Click to use. It then calls SetSelected(True) on every other
    ''' item in arUser. Example: clicking list 5 sets lListaSel=5 and strUserSel="", so each list
    ''' other than 5 and each user with a non-empty name is called.
    ''' </summary>
    Public Overridable Sub SelezionaUser(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try
            ' Types are compared by their full name string, so a subclass of NTSXXLISR would fall
            ' into the user branch and fail its cast.
            If sender.GetType().ToString = "SytaVan.NTSXXLISR" Then

                lListaSel = DirectCast(sender, NTSXXLISR).lLista
                strUserSel = ""

            Else

                lListaSel = 0
                strUserSel = DirectCast(sender, NTSXXUSER).strUser

            End If

            Dim ino As Integer
            For ino = 0 To arUser.Count - 1

                If arUser(ino).GetType().ToString = "SytaVan.NTSXXLISR" Then

                    If lListaSel <> DirectCast(arUser(ino), NTSXXLISR).lLista Then

                        DirectCast(arUser(ino), NTSXXLISR).SetSelected(True)

                    End If

                Else

                    If strUserSel <> DirectCast(arUser(ino), NTSXXUSER).strUser Then

                        DirectCast(arUser(ino), NTSXXUSER).SetSelected(True)

                    End If

                End If

            Next

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub


    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click

        Try

            ' Notifies the host through AnnullaTopic with empty arguments; the control does not
            ' close or clear itself.
            RaiseEvent AnnullaTopic(Me, New NTSEventArgs("", ""))

        Catch ex As Exception

            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub


    Public Overridable Sub cmdAggDocu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggDocu.Click

        Try

            ' Rebuilds the popup menu on each click; in the grid layout this is the same NTSMenu
            ' attached to the button's context menu.
            CreaMenuPop()

        Catch ex As Exception

            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub


    ''' <summary>
    ''' Stores the clicked attachment in ceFileGest for cmdCancFile_Click, then calls
    ''' SetSelected(True) on every other file or form item in pnFileScroll. It relies on
    ''' pnFileScroll, which exists only in the drag-and-drop layout.
    ''' </summary>
    Public Overridable Sub FileSelezionato(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try


            Dim oControl As Control

            ceFileGest = sender

            For Each oControl In pnFileScroll.Controls

                If Not oControl Is sender Then
                    If oControl.GetType().ToString = "SytaVan.NTSXXFILE" Then
                        CType(oControl, NTSXXFILE).SetSelected(True)

                    ElseIf oControl.GetType().ToString = "SytaVan.NTSXXGEST" Then
                        CType(oControl, NTSXXGEST).SetSelected(True)

                    End If

                End If

            Next

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub


    Public Overridable Sub cmdCancUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancUser.Click

        Try

            ' Grid layout: removes the current grid row and rebuilds the user list. Drag-and-drop
            ' layout: removes whatever SelezionaUser last recorded.
            If grUser IsNot Nothing Then


                If Not grvUser.NTSGetCurrentDataRow Is Nothing Then

                    Dim Row As DataRow

                    For Each Row In dsUser.Tables("USER").Rows

                        ' Only the first row whose tag equals the current row's tag is removed.
                        If Row("xx_tag").Equals(grvUser.NTSGetCurrentDataRow("xx_tag")) Then

                            Row.Delete()
                            dsUser.Tables("USER").AcceptChanges()

                            ' The loop must stop here, because AcceptChanges has just removed the
                            ' deleted row from the collection being enumerated.
                            Exit For

                        End If

                    Next

                End If

                RicreaListaUtenti()

            Else

                ' SelezionaUser keeps only one of these two fields set, so normally just one
                ' removal runs. The fields are not cleared afterwards.
                If lListaSel <> 0 Then CancellaLista(lListaSel)
                If strUserSel <> "" Then CancellaUtente(strUserSel)

            End If

        Catch ex As Exception

            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub
    ''' <summary>
    ''' Removes the attachment last chosen in FileSelezionato; ceFileGest is passed as it stands,
    ''' even when no file has been selected yet.
    ''' </summary>
    Public Overridable Sub cmdCancFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancFile.Click

        Try

            CancellaFile(ceFileGest)

        Catch ex As Exception

            Dim sErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

End Class
