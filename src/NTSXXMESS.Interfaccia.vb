' Rebuilds the visible parts of one post from the tables in dsTopic: comment controls in pnFill
' from "SUPOSTCO", the three vote buttons from "SUPOSTLK", and file or management controls in
' pnRight from "SUPOSTD". Comment controls are kept in arCommenti and reused across refreshes,
' matched by row number. File controls are disposed and recreated on every call. Each routine
' keeps Me.Height in step with its children, so the hosting list can lay the post out. The
' handlers open links, grow the first message, open or cancel the new-comment editor in pnBottom,
' and drop deleted comments, then ask for a refresh through AggiornaPost(False). Every routine
' catches its own errors and passes them to GestError, so a failing Boolean function returns
' False.
Imports System.Drawing.Text
Imports DevExpress.XtraEditors
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports civ = SytaVan.CLN__CIV
Imports ccs = SytaVan.CLN__CONFSTAMPA
Imports cnt = SytaVan.CLN__CNTR

Partial Public Class NTSXXMESS
    Inherits NTSUserControl

#Region " Dichiarazioni "

    ' Eventi

    ' Controlli
#End Region

#Region " Gestione Interfaccia utente "
    ''' <summary>
    ''' Syncs arCommenti with the "SUPOSTCO" rows. Rows already shown are matched on spc_riga and
    ''' only rewritten if their text changed. Rows without a control get a new NTSXXCOMM. Then the
    ''' control height is recomputed from the editor, the comments and the panels.
    ''' </summary>
    Public Overridable Function AggiornaInterfacciaCommenti() As Boolean

        Try
            Dim nNumComm As Integer
            Dim nCntA As Integer
            Dim nCntB As Integer
            Dim nAltezzaControlli As Integer
            Dim lparam As New CLE__CLDP
            Dim bAggMess As Boolean
            Dim ceComm As NTSXXCOMM

            ' AGGIORNAMENTO COMMENTI
            If dsTopic.Tables("SUPOSTCO").Rows.Count > 0 Then

                ' With bLastComm set, only the last two rows are processed. The earlier ones stay
                ' hidden behind cmdTuttiComm.
                If bLastComm Then

                    ' Example: 5 rows gives 3, so rows 3 and 4 are loaded. 2 rows gives 0 and 1
                    ' row gives -1; both load everything through the clamp below.
                    nNumComm = dsTopic.Tables("SUPOSTCO").Rows.Count - 2

                    If nNumComm <= 0 Then
                        ' Se non è stato già impostato nei parametri, allora 
                        ' bisogna indicare qual è il primo commento da visualizzare.
                        nNumComm = 0
                    Else

                        ' Se è la prima volta che vengono caricati i commenti deve far vedere il pulsante per mostrare gli altri commenti
                        If arCommenti.Count = 0 Then
                            ' The button is made visible only while no comment control exists yet,
                            ' so a later refresh does not bring it back after the user has shown
                            ' all comments.
                            cmdTuttiComm.Visible = True
                        End If

                    End If

                Else
                    ' Without bLastComm every row is processed. Rows already in arCommenti are
                    ' only updated, never duplicated.
                    nNumComm = 0
                End If

                For nCntA = nNumComm To dsTopic.Tables("SUPOSTCO").Rows.Count - 1

                    bAggMess = True

                    ' A linear search on spc_riga against lRigaComm. A row matching no existing
                    ' control leaves bAggMess True and gets a new control below.
                    For nCntB = 0 To arCommenti.Count - 1
                        If NTSCInt(dsTopic.Tables("SUPOSTCO").Rows(nCntA).Item("spc_riga")) = CType(arCommenti(nCntB), NTSXXCOMM).lRigaComm Then

                            ' Se il commento è stato variato rispetto a quello impostato allora va aggiornato.
                            If NTSCStr(dsTopic.Tables("SUPOSTCO").Rows(nCntA).Item("spc_testo")) <> NTSCStr(CType(arCommenti(nCntB), NTSXXCOMM).dsComm.Tables("SUPOSTCO").Rows(0).Item("spc_testo")) Then
                                ' Selecting everything and assigning SelectedRtf replaces the
                                ' whole rich text. DeselectAll then removes the selection
                                ' highlight left by the swap.
                                CType(arCommenti(nCntB), NTSXXCOMM).edCommento.SelectAll()
                                CType(arCommenti(nCntB), NTSXXCOMM).edCommento.SelectedRtf = NTSCStr(dsTopic.Tables("SUPOSTCO").Rows(nCntA).Item("spc_testo"))
                                CType(arCommenti(nCntB), NTSXXCOMM).edCommento.DeselectAll()

                                ' The parity used for an updated comment comes from its position
                                ' in arCommenti. A new control takes it from its row index,
                                ' through bPar3 below.
                                CType(arCommenti(nCntB), NTSXXCOMM).SettaColoreSfondo(IIf(nCntB Mod 2 = 1, False, True))

                            End If
                            ' Clearing the flag stops a second control from being created for a
                            ' row that is already displayed.
                            bAggMess = False


                            ' Each visited control, existing or new, is brought to the front in
                            ' row order, so the z-order of pnFill follows the row order.
                            CType(arCommenti(nCntB), NTSXXCOMM).BringToFront()

                            Exit For
                        End If
                    Next

                    If bAggMess Then

                        ' The control is added to pnFill before NTSSetParam is called, so it
                        ' already has a parent when it initialises.
                        ceComm = New NTSXXCOMM

                        pnFill.Controls.Add(ceComm)

                        ' The same lparam instance is filled again for every new comment. bPar2 is
                        ' only ever set to True, and that depends on strTipoUserCreate, which does
                        ' not change inside the loop.
                        lparam.dPar1 = NTSCInt(dsTopic.Tables("SUPOSTCO").Rows(nCntA).Item("spc_postid")) ' id post
                        lparam.dPar2 = NTSCInt(dsTopic.Tables("SUPOSTCO").Rows(nCntA).Item("spc_riga")) ' riga commento
                        ' The comment may be liked only when the post's own like button is
                        ' enabled.
                        lparam.bPar1 = cmdSiPiace.Enabled ' posso piacere
                        If strTipoUserCreate = "I" Then
                            lparam.bPar2 = True ' sono l'autore del commento
                        End If
                        ' An even row index gives True: row 0 gives True, row 1 gives False, so
                        ' adjacent comments alternate their background.
                        lparam.bPar3 = IIf(nCntA Mod 2 = 1, False, True) ' sfondo

                        ceComm.NTSSetParam(oMenu, "", "BNXXMESS", lparam)

                        ' When the child raises AggiornaPost, ceComm_AggiornaPost removes it from
                        ' arCommenti and refreshes the post.
                        AddHandler ceComm.AggiornaPost, AddressOf ceComm_AggiornaPost

                        ceComm.BringToFront()

                        arCommenti.Add(ceComm)

                    End If

                Next

                If cmdTuttiComm.Visible Then
                    ' The hidden count is rows minus controls. Example: 5 rows on a first load
                    ' with bLastComm leaves 2 controls, so the text reads 3. The pipe-delimited
                    ' text goes to oApp.Tr as written.
                    cmdTuttiComm.Text = oApp.Tr(Me, 129846625630367380, "Mostra gli altri |" & CStr(dsTopic.Tables("SUPOSTCO").Rows.Count - arCommenti.Count) & "| commenti")
                End If

            End If

            ' The height is recomputed on every call, even when "SUPOSTCO" is empty. It is the
            ' editor plus every comment, both panels, and the button height only while the button
            ' is visible.
            nAltezzaControlli = edPrimoMessaggio.Height

            For nCntA = 0 To arCommenti.Count - 1
                nAltezzaControlli += CType(arCommenti(nCntA), NTSXXCOMM).Height
            Next

            Me.Height = nAltezzaControlli + pnBottom.Height + pnTop.Height + NTSCInt(IIf(cmdTuttiComm.Visible, cmdTuttiComm.Height, 0))
            Return True

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Function

    ''' <summary>
    ''' Runs three identical blocks for the vote values 'S', 'N' and 'F'. Each block shows the vote
    ''' count on its button and lights the icon when the current user has that vote. It builds a
    ''' tooltip that lists the voters' xx_descr. The comment controls are refreshed last.
    ''' </summary>
    Public Overridable Function AggiornaInterfacciaLikeIt() As Boolean

        Try

            Dim nCnt As Integer
            Dim rsDati As DataRow()
            Dim dt As DataTable

            dt = dsTopic.Tables("SUPOSTLK")

            rsDati = dt.Select("spk_valore = 'S'")
            cmdSiPiace.Text = NTSCStr(rsDati.Length)

            ' The user name is quoted with CStrSQL because it is put into a DataTable.Select
            ' filter expression.
            If dt.Select("spk_valore = 'S' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                NTSXXCOMM.ImpostaImmagine(cmdSiPiace, oApp.ChildImageDir & "\mipiace_spento.png")
            Else
                NTSXXCOMM.ImpostaImmagine(cmdSiPiace, oApp.ChildImageDir & "\mipiace_acceso.png")
            End If

            ' With at least one vote, the tooltip is a header plus one line per voter. With none,
            ' it is a single prompt.
            If rsDati.Length > 0 Then
                cmdSiPiace.ToolTip = oApp.Tr(Me, 130015922047992326, "Sono favorevoli:")
                For nCnt = 0 To rsDati.Length - 1
                    cmdSiPiace.ToolTip &= vbCrLf & NTSCStr(rsDati(nCnt).Item("xx_descr"))
                Next
            Else
                cmdSiPiace.ToolTip = oApp.Tr(Me, 130015922385398781, "Sono favorevole")
            End If

            rsDati = dt.Select("spk_valore = 'N'")
            cmdNoPiace.Text = NTSCStr(rsDati.Length)

            If dt.Select("spk_valore = 'N' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                NTSXXCOMM.ImpostaImmagine(cmdNoPiace, oApp.ChildImageDir & "\nonmipiace_spento.png")
            Else
                NTSXXCOMM.ImpostaImmagine(cmdNoPiace, oApp.ChildImageDir & "\nonmipiace_acceso.png")
            End If

            If rsDati.Length > 0 Then
                cmdNoPiace.ToolTip = oApp.Tr(Me, 130015922377744050, "Sono contrari:")
                For nCnt = 0 To rsDati.Length - 1
                    cmdNoPiace.ToolTip &= vbCrLf & NTSCStr(rsDati(nCnt).Item("xx_descr"))
                Next
            Else
                cmdNoPiace.ToolTip = oApp.Tr(Me, 130015922393522169, "Sono contrario")
            End If


            ' 'F' is the third button, with the question-mark icon. It follows the same count,
            ' icon and tooltip pattern as 'S' and 'N'.
            rsDati = dt.Select("spk_valore = 'F'")
            cmdForsePiace.Text = NTSCStr(rsDati.Length)

            If dt.Select("spk_valore = 'F' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length = 0 Then
                NTSXXCOMM.ImpostaImmagine(cmdForsePiace, oApp.ChildImageDir & "\domanda_spento.png")
            Else
                NTSXXCOMM.ImpostaImmagine(cmdForsePiace, oApp.ChildImageDir & "\domanda_acceso.png")
            End If

            If rsDati.Length > 0 Then
                cmdForsePiace.ToolTip = oApp.Tr(Me, 130015922435857518, "Sono indecisi:")
                For nCnt = 0 To rsDati.Length - 1
                    cmdForsePiace.ToolTip &= vbCrLf & NTSCStr(rsDati(nCnt).Item("xx_descr"))
                Next
            Else
                cmdForsePiace.ToolTip = oApp.Tr(Me, 130015922444293344, "Sono indeciso")
            End If

            ' Every comment control refreshes itself after the post buttons are done.
            For nCnt = 0 To arCommenti.Count - 1
                CType(arCommenti(nCnt), NTSXXCOMM).AggiornaCommento()
            Next

            Return True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Throws away every file or management control in pnRight and rebuilds them from "SUPOSTD". It
    ''' stacks them vertically from the top and grows the first message when the stack is taller
    ''' than pnFill.
    ''' </summary>
    Public Overridable Function AggiornaInterfacciaFile() As Boolean
        Dim nCnt As Integer
        Dim rwFile As DataRow
        Dim nStartTopNew As Integer
        Dim ctlDocumento As NTSXXFILE
        Dim ceDisco As NTSXXGEST
        Dim lparam As New CLE__CLDP

        Try

            ' Rimuove ed elimina dalla memoria tutti i controlli file e gestione del pannello di destra
            For nCnt = pnRight.Controls.Count - 1 To 0 Step -1
                Dim ctl As Control = pnRight.Controls(nCnt)
                ' An exact type comparison, so only these two types are disposed. Other controls
                ' in pnRight, including subclasses of these types, are left alone.
                If ctl.GetType Is GetType(NTSXXFILE) OrElse ctl.GetType Is GetType(NTSXXGEST) Then
                    ctl.Dispose()
                End If
                ctl = Nothing
            Next

            ' arFile is emptied to match the disposed controls before it is refilled.
            arFile.Clear()

            ' Se la tabella file è vuota, allora non va visualizzato il pannello di destra
            If dsTopic.Tables("SUPOSTD").Rows.Count = 0 Then
                pnRight.Visible = False
                cmdEspandiFile.Visible = False
            Else

                ' Controls are placed at the running offset, which then grows by height plus 2.
                ' Example: with 30-pixel controls the tops are 16, 48 and 80.
                nStartTopNew = 16  ' Compenso lo spazio fra il pannello di sx e quello di dx

                For Each rwFile In dsTopic.Tables("SUPOSTD").Rows
                    If NTSCStr(rwFile.Item("spd_tipo")) = "F" Then  ' Se è un file
                        ctlDocumento = New NTSXXFILE

                        pnRight.Controls.Add(ctlDocumento)

                        lparam.strPar1 = NTSCStr(rwFile.Item("spd_path"))                       ' path file
                        lparam.strPar2 = NTSCStr(rwFile.Item("spd_idfile"))                     ' idfile
                        lparam.bPar1 = True
                        ' The child gets the inverse of cmdAggDocu's visibility in bPar2.
                        lparam.bPar2 = Not cmdAggDocu.Visible

                        ctlDocumento.NTSSetParam(oMenu, "", "BNXXMESS", lparam)

                        AddHandler ctlDocumento.Rimosso, AddressOf FILE_Rimosso
                        arFile.Add(ctlDocumento)

                        ctlDocumento.Top = nStartTopNew
                        ctlDocumento.Left = 1

                        ' Ogni volta utilizzo il numero che ritorna di rigo in rigo..'
                        ' quest'altezza includere anche la distanza fra i file..'
                        ' in modo da non sovrapporre i controlli..'
                        nStartTopNew = nStartTopNew + ctlDocumento.Height + 2

                        ctlDocumento.BringToFront()

                    Else ' è una gestione..

                        ' Any spd_tipo other than "F" is treated as a management entry. Its
                        ' parameters come from GeneraParamGest.
                        ceDisco = New NTSXXGEST

                        pnRight.Controls.Add(ceDisco)

                        ceDisco.NTSSetParam(oMenu, "", "BNXXMESS", GeneraParamGest(rwFile))

                        AddHandler ceDisco.Rimosso, AddressOf FILE_Rimosso
                        arFile.Add(ceDisco)

                        ceDisco.Top = nStartTopNew
                        ceDisco.Left = 1

                        ceDisco.BringToFront()

                        nStartTopNew = nStartTopNew + ceDisco.Height + 2

                    End If

                Next

                pnRight.Visible = True
                cmdEspandiFile.Visible = True

                ' Example: the stack ends at 200 and pnFill is 150 high, so the first message and
                ' the whole control both grow by 50 to make room.
                If nStartTopNew > pnFill.Height Then

                    edPrimoMessaggio.Height += nStartTopNew - pnFill.Height

                    Me.Height += nStartTopNew - pnFill.Height

                End If

            End If

            Return True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Maps a "SUPOSTD" row to a CLE__CLDP. bPar1 is always True and bPar2 follows cmdAggDocu.
    ''' strPar1 carries the type code. The other fields depend on the type. An unlisted code gets
    ''' only bPar1 and bPar2. Returns Nothing if reading the row fails.
    ''' </summary>
    Public Overridable Function GeneraParamGest(ByVal dtrRow As DataRow) As CLE__CLDP
        Dim lparam As New CLE__CLDP
        Dim strTipoRiga As String

        Try

            lparam.bPar1 = True
            lparam.bPar2 = Not cmdAggDocu.Visible

            strTipoRiga = NTSCStr(dtrRow.Item("spd_tipo"))

            Select Case strTipoRiga

                Case "W"

                    lparam.strPar1 = "W"                                                    ' scheda
                    lparam.strPar2 = NTSCStr(dtrRow.Item("spd_path"))                       ' url sito

                Case "A" ' Articoli

                    lparam.strPar1 = "A"                                                    ' Articolo
                    lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                        ' codditt
                    lparam.strPar3 = NTSCStr(dtrRow.Item("spd_codart"))                     ' spd_codart

                Case "C" ' CFA

                    lparam.strPar1 = "C"                                                    ' CFA
                    lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                        ' codditt
                    lparam.dPar1 = NTSCInt(dtrRow.Item("spd_conto") _
                                           )                        ' conto

                Case "D" ' DOCU fiscale di testata

                    lparam.strPar1 = "D"                                                           ' tipo gestione
                    lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                               ' codditt
                    lparam.strPar3 = NTSCStr(dtrRow.Item("spd_tipork"))                            ' Sottotipo
                    lparam.strPar4 = NTSCStr(dtrRow.Item("spd_serie"))                             ' Serie                                    
                    lparam.dPar1 = NTSCInt(dtrRow.Item("spd_anno"))                    ' Anno                        
                    lparam.dPar2 = NTSCInt(dtrRow.Item("spd_numdoc"))                  ' Num.ro doc testata

                ' "D", "O" and "G" fill the same document key: company, subtype, series, year and
                ' number. "G" also passes spd_vers in dPar3.
                Case "O" ' DOCU ordinativi/origine

                    lparam.strPar1 = "O"                                                           ' tipo gestione
                    lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                               ' codditt
                    lparam.strPar3 = NTSCStr(dtrRow.Item("spd_tipork"))                            ' Sottotipo
                    lparam.strPar4 = NTSCStr(dtrRow.Item("spd_serie"))                             ' Serie                                    
                    lparam.dPar1 = NTSCInt(dtrRow.Item("spd_anno"))                    ' Anno                        
                    lparam.dPar2 = NTSCInt(dtrRow.Item("spd_numdoc"))                  ' Num.ro doc testata

                Case "G" ' DOCU gestion

                    lparam.strPar1 = "G"                                                           ' DOCUMENTAZIONE GESTIONE
                    lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                               ' codditt
                    lparam.strPar3 = NTSCStr(dtrRow.Item("spd_tipork"))                            ' Sottotipo
                    lparam.strPar4 = NTSCStr(dtrRow.Item("spd_serie"))                             ' Serie                                    
                    lparam.dPar1 = NTSCInt(dtrRow.Item("spd_anno"))                    ' Anno                        
                    lparam.dPar2 = NTSCInt(dtrRow.Item("spd_numdoc"))                  ' NumDoc
                    lparam.dPar3 = NTSCInt(dtrRow.Item("spd_vers"))                    ' Versione

                Case Else

                    ' These four codes share one layout: type code, codditt, and the integer from
                    ' spd_int1 in dPar1.
                    If strTipoRiga = "S" OrElse strTipoRiga = "L" OrElse strTipoRiga = "Y" OrElse strTipoRiga = "K" Then
                        lparam.strPar1 = NTSCStr(dtrRow.Item("spd_tipo"))                   ' tipo gestione
                        lparam.strPar2 = NTSCStr(dtrRow.Item("codditt"))                    ' codditt
                        lparam.dPar1 = NTSCInt(dtrRow.Item("spd_int1") _
                                               )                            ' aziende
                    End If

            End Select

            Return lparam

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return Nothing
        End Try

    End Function

#End Region

#Region " Eventi Controlli standard "

    ''' <summary>
    ''' Opens the clicked link through the parent's NTSProcessStart.
    ''' </summary>
    Public Overridable Sub edPrimoMessaggio_LinkClicked(ByVal sender As Object, ByVal e As LinkClickedEventArgs) Handles edPrimoMessaggio.LinkClicked


        ' Questo evento esiste solo sul controllo RichTextBox
        Try

            oParent.NTSProcessStart(e.LinkText, "")

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Grows only, never shrinks. Example: an editor 100 high whose content needs 140 becomes 140
    ''' high, and the control grows by the same 40.
    ''' </summary>
    Public Overridable Sub edPrimoMessaggio_ContentsResized(ByVal sender As Object, ByVal e As ContentsResizedEventArgs) Handles edPrimoMessaggio.ContentsResized
        Dim nAltezza As Integer

        Try

            If edPrimoMessaggio.Height < e.NewRectangle.Height Then
                nAltezza = e.NewRectangle.Height - edPrimoMessaggio.Height
                edPrimoMessaggio.Height = e.NewRectangle.Height
                Me.Height += nAltezza
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Pairs with the Click handler: on leaving, the selection is dropped and the I-beam cursor set
    ''' on click goes back to the default.
    ''' </summary>
    Public Overridable Sub edPrimoMessaggio_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edPrimoMessaggio.Leave

        ' Questo evento esiste solo sul controllo RichTexBox
        Try

            edPrimoMessaggio.DeselectAll()
            edPrimoMessaggio.Cursor = Cursors.Default

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Puts a new-comment editor for lPostId into pnBottom and resizes the panel to fit it. It
    ''' hides the comment button and bottom decorations, then raises AggiornamentoInterfaccia so the
    ''' host can relayout.
    ''' </summary>
    Public Overridable Sub cmdCommenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCommenta.Click
        Dim ceComm As New NTSXXNEWC

        Dim lparam As New CLE__CLDP

        Try

            pnBottom.Controls.Add(ceComm)

            lparam.dPar1 = lPostId

            ceComm.NTSSetParam(oMenu, "", "BNXXMESS", lparam)

            ceComm.BringToFront()

            ' This must run before pnBottom is resized, since it uses the old panel height.
            ' Example: panel 43 and editor 120 make the control grow by 77.
            Me.Height += ceComm.Height - pnBottom.Height
            pnBottom.Height = ceComm.Height

            AddHandler ceComm.AnnullaCommento, AddressOf ceComm_AnnullaCommento
            cmdCommenta.Visible = False
            lbBackBottom.Visible = False
            lbBorder.Visible = False

            RaiseEvent AggiornamentoInterfaccia(Me, New NTSEventArgs("", ""))

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edPrimoMessaggio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles edPrimoMessaggio.Click
        Try

            edPrimoMessaggio.Cursor = Cursors.IBeam

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the new comment. It disposes the editor, returns pnBottom to its fixed height of 43
    ''' and restores the hidden controls. The post is then refreshed.
    ''' </summary>
    Public Overridable Sub ceComm_AnnullaCommento(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try

            ' Cancella il commento 
            CType(sender, NTSXXNEWC).Dispose()

            ' As on opening, the control shrinks by the difference before the panel height is
            ' reset.
            Me.Height -= pnBottom.Height - 43
            pnBottom.Height = 43
            cmdCommenta.Visible = True
            lbBackBottom.Visible = True
            lbBorder.Visible = True

            AggiornaPost(False)


        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' The first arCommenti entry with the sender's lRigaComm is removed before the refresh. The
    ''' next AggiornaInterfacciaCommenti then no longer treats that row as displayed.
    ''' </summary>
    Public Overridable Sub ceComm_AggiornaPost(ByVal sender As Object, ByRef e As NTSEventArgs)
        Dim nCnt As Integer
        Try

            For nCnt = 0 To arCommenti.Count - 1
                ' Ricerco commento da togliere..
                If CType(sender, NTSXXCOMM).lRigaComm = CType(arCommenti(nCnt), NTSXXCOMM).lRigaComm Then
                    arCommenti.RemoveAt(nCnt)
                    Exit For
                End If
            Next

            AggiornaPost(False)

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ' Questo evento serve solo ai pulsanti per cambiare il colore quando il mouse viene spostato
    Public Overridable Sub PULSANTI_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdCommenta.MouseLeave, cmdSiPiace.MouseLeave, cmdNoPiace.MouseLeave, _
        cmdForsePiace.MouseLeave, cmdPermessi.MouseLeave, cmdAggDocu.MouseLeave, cmdAggUtenti.MouseLeave, cmdNotifiche.MouseLeave

        Try
            ' Only the alternate social color is reset to the base color. Any other background the
            ' button has is kept.
            If (CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorBackAlt) Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorBack
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region


End Class
