' Displays a single social post: it loads the post's data through the social entity, shows its
' author, date and text, and applies the post's permissions to the action buttons. It also builds
' child controls for the comments, the allowed users and the attachments. NTSSetParam runs first:
' it stores the menu, application, parent form and post id, themes the controls, creates and
' initialises the entity, loads the post into dsTopic and calls CompilaDati. CompilaDati builds
' the layout and sizes the control. AggiornaPost reloads the same post later and refreshes only
' what changed, using the spt_ultagg timestamp kept in dtUltAgg.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports SytaVan.BEXXSOCI
Imports DevExpress.XtraGrid
Partial Public Class NTSXXMESS
    Inherits SytaVan.NTSUserControl

    ''' <summary>
    ''' Passes remote events from the entity to the parent form. Because e is ByRef, any change the
    ''' parent makes reaches the code that raised the event. Exceptions are logged through GestError
    ''' instead of being propagated.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Each setup step relies on the one before it. oApp comes from the menu, and the parent form
    ''' found here supplies the remoting fields used below. The early Exit Sub statements mean
    ''' dsTopic is filled and CompilaDati runs only when entity creation, Init and the data load all
    ''' succeed.
    ''' </summary>
    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            oParent = Me.FindForm
            strChiamante = ChildChiamante
            oCallParams = Param
            ' The post id is kept so that AggiornaPost can reload the same post without the call
            ' parameters.
            lPostId = NTSCInt(oCallParams.dPar1)

            Me.Dock = DockStyle.Top
            edPrimoMessaggio.BackColor = oMenu.oSocialColorBack
            lbBackBottom.BackColor = oMenu.oSocialColorBack
            lbVisibile.BackColor = oMenu.oSocialColorBack
            lbBackTop.BackColor = oMenu.oSocialColorBack
            lbDataCreazione.BackColor = oMenu.oSocialColorBack
            lbOraCreazione.BackColor = oMenu.oSocialColorBack
            lbBackLeft.BackColor = oMenu.oSocialColorBack
            lbBackRight.BackColor = oMenu.oSocialColorBack
            lbBackPiace.BackColor = oMenu.oSocialColorBack
            lbBackCancella.BackColor = oMenu.oSocialColorBack

            lbBackBottom.ForeColor = oMenu.oSocialColorText
            lbVisibile.ForeColor = oMenu.oSocialColorText
            lbBackTop.ForeColor = oMenu.oSocialColorText
            lbDataCreazione.ForeColor = oMenu.oSocialColorText
            lbOraCreazione.ForeColor = oMenu.oSocialColorText
            lbBackLeft.ForeColor = oMenu.oSocialColorText
            lbBackRight.ForeColor = oMenu.oSocialColorText

            cmdCommenta.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAggDocu.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAggUtenti.Appearance.BackColor = oMenu.oSocialColorBack
            cmdForsePiace.Appearance.BackColor = oMenu.oSocialColorBack
            cmdNoPiace.Appearance.BackColor = oMenu.oSocialColorBack
            cmdPermessi.Appearance.BackColor = oMenu.oSocialColorBack
            cmdSiPiace.Appearance.BackColor = oMenu.oSocialColorBack
            cmdEspandiFile.Appearance.BackColor = oMenu.oSocialColorBack
            cmdEspandiUtenti.Appearance.BackColor = oMenu.oSocialColorBack
            cmdNotifiche.Appearance.BackColor = oMenu.oSocialColorBack
            cmdDelete.Appearance.BackColor = oMenu.oSocialColorBack

            cmdCommenta.Appearance.ForeColor = oMenu.oSocialColorText
            cmdAggDocu.Appearance.ForeColor = oMenu.oSocialColorText
            cmdAggUtenti.Appearance.ForeColor = oMenu.oSocialColorText
            cmdForsePiace.Appearance.ForeColor = oMenu.oSocialColorText
            cmdNoPiace.Appearance.ForeColor = oMenu.oSocialColorText
            cmdPermessi.Appearance.ForeColor = oMenu.oSocialColorText
            cmdSiPiace.Appearance.ForeColor = oMenu.oSocialColorText

            cmdDelete.Appearance.BackColor = oMenu.oSocialColorBack

            cmdTuttiComm.Appearance.BackColor = oMenu.oSocialColorBackAlt
            cmdTuttiComm.Appearance.ForeColor = oMenu.oSocialColorText



            Dim strErrore As String = ""
            Dim Istanza As Object = Nothing
            ' The social entity is created dynamically from the BNXXSOCI/BEXXSOCI pair. On failure
            ' the error is shown and setup stops before oCleSoci is used.
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", Istanza, strErrore, False) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" + vbCrLf + strErrore))
                Exit Sub
            Else
                oCleSoci = CType(Istanza, CLEXXSOCI)
            End If
            ' The remoting decision is written onto the parent form's fields and then passed to
            ' Init with the same server and port.
            oParent.bRemoting = Me.oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then
                Exit Sub
            End If
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            ' This fills dsTopic with the tables read by CompilaDati: SUPOSTT for the post row,
            ' plus SUPOSTCO, SUPOSTAR, SUPOSTAL, USER and SUPOSTD.
            If Not oCleSoci.GetNotizieData(NTSCInt(oCallParams.dPar1), dsTopic) Then
                Exit Sub
            End If

            CompilaDati()

        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Reads row 0 of SUPOSTT, so the post row must exist. Comments, users and files are stacked
    ''' into pnFill, pnLeft and pnRight, and each new control is recorded in arCommenti, arUser or
    ''' arFile.
    ''' </summary>
    Public Overridable Sub CompilaDati()
        Dim intAltezzaCommenti As Integer
        Dim dblTopF As Integer
        Dim dblTop As Integer
        Dim intIndex As Integer
        Try
            Dim oParam As New CLE__CLDP
            oParam.strPar1 = NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_opnome"))
            oParam.bPar1 = True
            ' The author header control gets the author's name from spt_opnome, with bPar1 set to
            ' True.
            ceCreate.NTSSetParam(oMenu, "", "BNXXMESS", oParam)

            Dim stroggi As String
            Dim dtCreazione As Date = NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_dtorpost"))
            Dim strCreazione As String = dtCreazione.ToShortDateString
            ' Recent dates get relative labels. Comparing short-date strings ignores the time, so
            ' any time today shows "Oggi", yesterday shows "Ieri" and two days ago shows "L'altro
            ' ieri". Older dates show the short date with "/" replaced by ".", so a dd/MM/yyyy
            ' date becomes dd.MM.yyyy.
            If strCreazione = Now.ToShortDateString Then
                stroggi = oApp.Tr(Me, 129950308762230766, "Oggi")
            ElseIf strCreazione = Now.AddDays(-1).ToShortDateString Then
                stroggi = oApp.Tr(Me, 129950308879890028, "Ieri")
            ElseIf strCreazione = Now.AddDays(-2).ToShortDateString Then
                stroggi = oApp.Tr(Me, 129914857986070813, "L'altro ieri")
            Else
                dtCreazione = NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_dtorpost"))
                stroggi = dtCreazione.ToShortDateString.Replace("/", ".")
            End If
            lbDataCreazione.Text = stroggi

            lbOraCreazione.Text = "h" & NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_dtorpost")).ToShortTimeString

            ' The post body is stored as RTF, so it is assigned to Rtf rather than Text.
            edPrimoMessaggio.Rtf = NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_testo"))

            ' The author's social type is used below: comments get bPar2 = True only when it is
            ' "I".
            strTipoUserCreate = oCleSoci.GetUserTipoSocial(NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_opnome")))

            ' Permissions are applied only when the current user is not the author; the author
            ' keeps every button as designed. For a non-author whose CodGruppo is not zero, the
            ' management buttons and the delete panel are hidden first.
            If NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_opnome")) <> oApp.User.Nome Then
                If oApp.User.CodGruppo <> 0 Then
                    cmdPermessi.Visible = False
                    cmdAggUtenti.Visible = False
                    cmdNotifiche.Visible = False
                    pnCancella.Visible = False
                End If
                ' Each permission field follows the same rule. "S" allows the action for everyone,
                ' "N" denies it, and any other value is taken as the one social user who is
                ' allowed.
                Select Case NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_cancomm"))
                    Case "S"
                    Case "N"
                        cmdCommenta.Enabled = False
                    Case Else
                        If oApp.User.SocialUser <> NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_cancomm")) Then
                            cmdCommenta.Enabled = False
                        End If
                End Select
                Select Case NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_canilike"))
                    Case "S"
                    Case "N"
                        cmdSiPiace.Enabled = False
                        cmdNoPiace.Enabled = False
                        cmdForsePiace.Enabled = False
                    Case Else
                        If oApp.User.SocialUser <> NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_canilike")) Then
                            cmdSiPiace.Enabled = False
                            cmdNoPiace.Enabled = False
                            cmdForsePiace.Enabled = False
                        End If
                End Select
                ' For "S", and for the named user, cmdAggUtenti can be shown again when the
                ' SeModFileAggiungiUserPost option is set. This overrides the hiding done above
                ' for group users, so the order of these blocks matters.
                Select Case NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_canmodi"))
                    Case "S"
                        If oMenu.GetSettingBus("OPZIONI", ".", ".", "SeModFileAggiungiUserPost", "0", ".", "0") Then cmdAggUtenti.Visible = True
                    Case "N"
                        cmdAggDocu.Visible = False
                    Case Else
                        If oApp.User.SocialUser <> NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_canmodi")) Then
                            cmdAggDocu.Visible = False
                        Else
                            If oMenu.GetSettingBus("OPZIONI", ".", ".", "SeModFileAggiungiUserPost", "0", ".", "0") Then cmdAggUtenti.Visible = True
                        End If
                End Select
            End If

            ' The comment height starts from the editor height only when comments exist, and is
            ' 0 here otherwise.
            If dsTopic.Tables("SUPOSTCO").Rows.Count > 0 Then
                intAltezzaCommenti = edPrimoMessaggio.Height
                Dim ctrsocComm As NTSXXCOMM

                Dim oCCommParam As CLE__CLDP

                ' When bLastComm is set, only the last two comments are built. With 5 comments the
                ' loop starts at index 3, shows 2, and the button reads 3 others. With 1 or 2
                ' comments the index is clamped to 0, so all are shown and the button stays
                ' hidden. When bLastComm is not set, intIndex is still 0 and every comment is
                ' built.
                If bLastComm Then
                    intIndex = dsTopic.Tables("SUPOSTCO").Rows.Count - 2
                    If intIndex <= 0 Then
                        intIndex = 0
                    Else
                        cmdTuttiComm.Visible = True
                        intAltezzaCommenti = intAltezzaCommenti + cmdTuttiComm.Height
                    End If
                End If

                For intIndex = intIndex To dsTopic.Tables("SUPOSTCO").Rows.Count - 1

                    ctrsocComm = New NTSXXCOMM
                    oCCommParam = New CLE__CLDP

                    pnFill.Controls.Add(ctrsocComm)

                    oCCommParam.dPar1 = NTSCInt(dsTopic.Tables("SUPOSTCO").Rows(intIndex)("spc_postid"))
                    oCCommParam.dPar2 = NTSCInt(dsTopic.Tables("SUPOSTCO").Rows(intIndex)("spc_riga"))
                    ' Comments inherit the like permission decided above, so they must be created
                    ' after the permission block.
                    oCCommParam.bPar1 = cmdSiPiace.Enabled
                    If strTipoUserCreate = "I" Then oCCommParam.bPar2 = True
                    ' bPar3 alternates by row index, True for even rows and False for odd ones.
                    ' Because it follows the row index rather than the display position, a loop
                    ' starting at row 3 gives the first shown comment False.
                    oCCommParam.bPar3 = IIf((intIndex Mod 2) = 1, False, True)

                    ctrsocComm.NTSSetParam(oMenu, "", "BNXXMESS", oCCommParam)
                    ctrsocComm.BringToFront()

                    ' Each comment can ask the post to refresh through its AggiornaPost event.
                    AddHandler ctrsocComm.AggiornaPost, AddressOf ceComm_AggiornaPost

                    arCommenti.Add(ctrsocComm)

                Next intIndex

                ' The count shown is the total number of comments minus those built, passed to the
                ' translation call inside the text.
                If cmdTuttiComm.Visible Then cmdTuttiComm.Text = oApp.Tr(Me, 129846629001357600, "Mostra gli altri |" & CStr(dsTopic.Tables("SUPOSTCO").Rows.Count - arCommenti.Count) & "| commenti")
            End If

            ' A post is public only when both SUPOSTAR and SUPOSTAL are empty. Otherwise the
            ' allowed users listed in the USER table are shown in the left column.
            If dsTopic.Tables("SUPOSTAR").Rows.Count = 0 And dsTopic.Tables("SUPOSTAL").Rows.Count = 0 Then
                lbVisibile.Text = oApp.Tr(Me, 129829472203725772, "Post pubblico")
                cmdEspandiUtenti.Visible = False
                lbVisibile.ForeColor = System.Drawing.Color.LimeGreen
            Else
                lbVisibile.Text = oApp.Tr(Me, 129829472351213572, "Post riservato")
                cmdEspandiUtenti.Visible = True
                lbVisibile.ForeColor = System.Drawing.Color.Crimson

                Dim ctrUser As NTSXXMIUS
                Dim oUserParam As CLE__CLDP
                ' User controls are stacked from top 16 with a 2-pixel gap. Two users 30 high are
                ' placed at 16 and 48, leaving dblTop at 80. That value is later compared with the
                ' content height.
                dblTop = 16

                For intIndex = 0 To dsTopic.Tables("USER").Rows.Count - 1

                    ctrUser = New NTSXXMIUS
                    pnLeft.Controls.Add(ctrUser)

                    oUserParam = New CLE__CLDP
                    oUserParam.bPar1 = True
                    oUserParam.strPar1 = NTSCStr(dsTopic.Tables("USER").Rows(intIndex)("sur_opnome2"))
                    ctrUser.NTSSetParam(oMenu, Nothing, "BNXXMESS", oUserParam)


                    ctrUser.Top = dblTop
                    ctrUser.Left = 2
                    dblTop = dblTop + ctrUser.Height + 2
                    arUser.Add(ctrUser)
                Next
                ' The left background label is pushed behind the user controls so it does not
                ' cover them.
                lbBackLeft.SendToBack()
            End If

            If dsTopic.Tables("SUPOSTD").Rows.Count = 0 Then     'Non ci sono file => niente pannello a destra
                pnRight.Visible = False
                cmdEspandiFile.Visible = False
            Else                                                'Ci son allegati, gestire il pannello a destra
                Dim objfile As NTSXXFILE
                Dim objPanelFile As NTSXXGEST
                dblTopF = 16

                For intIndex = 0 To dsTopic.Tables("SUPOSTD").Rows.Count - 1
                    ' Rows of type "F" become file controls. Every other type becomes a management
                    ' panel whose parameters come from GeneraParamGest. Both kinds share the
                    ' vertical stacking from 16, the Rimosso handler and arFile.
                    If NTSCStr(dsTopic.Tables("SUPOSTD").Rows(intIndex)("spd_tipo")) = "F" Then
                        'Creo il file da visualizzare
                        objfile = New NTSXXFILE
                        pnRight.Controls.Add(objfile)
                        Dim param As New CLE__CLDP
                        param.strPar1 = NTSCStr(dsTopic.Tables("SUPOSTD").Rows(intIndex)("spd_path"))
                        param.strPar2 = NTSCStr(dsTopic.Tables("SUPOSTD").Rows(intIndex)("spd_idfile"))
                        param.bPar1 = True
                        ' Files are flagged with bPar2 = True when adding documents is hidden, so
                        ' this depends on the permission block having already run.
                        param.bPar2 = Not cmdAggDocu.Visible
                        objfile.NTSSetParam(oMenu, "", "BNXXMESS", param)
                        AddHandler objfile.Rimosso, AddressOf FILE_Rimosso
                        arFile.Add(objfile)

                        objfile.Top = dblTopF
                        objfile.Left = 1
                        dblTopF = dblTopF + objfile.Height + 2
                        objfile.BringToFront()
                    Else
                        objPanelFile = New NTSXXGEST
                        pnRight.Controls.Add(objPanelFile)
                        objPanelFile.NTSSetParam(oMenu, "", "BNXXMESS", GeneraParamGest(dsTopic.Tables("SUPOSTD").Rows(intIndex)))
                        AddHandler objPanelFile.Rimosso, AddressOf FILE_Rimosso
                        arFile.Add(objPanelFile)

                        objPanelFile.Top = dblTopF
                        objPanelFile.Left = 1
                        dblTopF = dblTopF + objPanelFile.Height + 2
                        objPanelFile.BringToFront()
                    End If
                Next
                pnRight.Visible = True
                cmdEspandiFile.Visible = True
            End If

            AggiornaInterfacciaLikeIt()

            ' dtUltAgg records the loaded timestamp, which AggiornaPost compares against to detect
            ' changes.
            dtUltAgg = NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_ultagg"))
            RaiseEvent AggiornamentoInterfaccia(Me, New NTSEventArgs("", ""))

            For i As Integer = 0 To arCommenti.Count - 1
                intAltezzaCommenti = intAltezzaCommenti + CType(arCommenti(i), NTSXXCOMM).Height
            Next i

            ' Example: the editor is 100 high, the control is 200, and two comments are 50 each,
            ' so intAltezzaCommenti is 200 and the control becomes 300. If a column stack such as
            ' dblTop = 112 is taller than the content, the editor and the control both grow by the
            ' difference. dblTop and dblTopF stay 0 when there are no users or files, so those
            ' checks do nothing.
            Dim intAltezzaPanel As Integer = Me.Height
            ' The editor's own height is already part of the designer layout, so only the extra
            ' comment height is added. With no comments the editor height is used, so the panel
            ' keeps its height and the columns below are compared against the editor.
            If intAltezzaCommenti = 0 Then intAltezzaCommenti = edPrimoMessaggio.Height
            Me.Height = Me.Height + (intAltezzaCommenti - edPrimoMessaggio.Height)

            If dblTop > intAltezzaCommenti Then
                edPrimoMessaggio.Height = edPrimoMessaggio.Height + (dblTop - intAltezzaCommenti)
                Me.Height = Me.Height + (dblTop - intAltezzaCommenti)
                intAltezzaCommenti = dblTop
            End If


            If dblTopF > intAltezzaCommenti Then
                edPrimoMessaggio.Height = edPrimoMessaggio.Height + (dblTopF - intAltezzaCommenti)
                Me.Height = Me.Height + (dblTopF - intAltezzaCommenti)
            End If

            ' The control never ends up shorter than its designer height.
            If Me.Height < intAltezzaPanel Then
                Me.Height = intAltezzaPanel
            End If
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the reload fails or an exception is logged; a failed load shows no
    ''' message here. Comments and files are rebuilt only when spt_ultagg has changed since the last
    ''' load, or when bForce is set. Likes and the AggiornamentoInterfaccia event are refreshed on
    ''' every successful call.
    ''' </summary>
    Public Overridable Function AggiornaPost(Optional ByVal bForce As Boolean = False) As Boolean
        Try
            If Not oCleSoci.GetNotizieData(lPostId, dsTopic) Then
                Return False
            End If
            If dtUltAgg <> NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_ultagg")) Or bForce Then
                AggiornaInterfacciaCommenti()
                AggiornaInterfacciaFile()
            End If
            AggiornaInterfacciaLikeIt()
            RaiseEvent AggiornamentoInterfaccia(Me, New NTSEventArgs("", ""))
            ' The timestamp is updated only after the refresh, so the next call compares against
            ' the data now displayed.
            dtUltAgg = NTSCDate(dsTopic.Tables("SUPOSTT").Rows(0)("spt_ultagg"))
            Return True
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Return False
    End Function

End Class
