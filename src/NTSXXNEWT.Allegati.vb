' Keeps the attachments and recipients of NTSXXNEWT in one of two modes, chosen by whether grFile
' or grUser exists. In grid mode each entry is a row in dsFile or dsUser, holding a CLE__CLDP tag
' and a display text. In the other mode each entry is a live control in a scroll panel, tracked in
' arFile or arUser. The typed Aggiungi functions put a one-letter kind and keys into a CLE__CLDP
' and pass it to AggiungiGestionale. After every change to the file controls RicreaListaFile must
' run to restack them and resize the scrollbar.
Partial Public Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl


    Public Overridable Sub cmdAggUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggUser.Click
        Dim nIdx As Integer
        Dim oPar As New CLE__CLDP
        Dim frmSelU As FRMXXSELU = Nothing
        Dim dtbResult As DataTable
        Try
            ' The selection form writes its result back into oPar, so the same oPar instance must
            ' be passed to Init and read after ShowDialog.
            frmSelU = NTSNewFormModal("FRMXXSELU")
            If Not frmSelU.Init(oMenu, oPar, oParent.DittaCorrente, Nothing) Then
                Exit Sub
            End If
            frmSelU.ShowDialog()
            ' ctlPar1 stays Nothing if the form was closed without a selection; otherwise it holds
            ' a table with one opNome row per chosen user, each added in turn.
            If Not oPar.ctlPar1 Is Nothing Then
                dtbResult = oPar.ctlPar1
                For nIdx = 0 To dtbResult.Rows.Count - 1
                    AggiungiUtente(NTSCStr(dtbResult.Rows(nIdx).Item("opNome")))
                Next nIdx
            End If
        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Finally disposes the modal form on every path, including the early Exit Sub when
            ' Init fails.
            If Not frmSelU Is Nothing Then
                frmSelU.Dispose()
            End If
            frmSelU = Nothing
        End Try
    End Sub

    Public Overridable Sub cmdAggLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggLista.Click
        Dim dtbLista As New DataTable
        ' The prompt grows into a menu: one line per list, such as "3 - Sales" for tb_codsuli 3
        ' with description Sales, under the translated heading.
        Dim strResult As String = oApp.Tr(Me, 130391126494221418, "Elenco liste:")
        Dim drwSuli As DataRow
        Dim strError As String

        Try

            oCleSoci.GetListe(dtbLista)

            If dtbLista.Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130391126198713207, "Non sono presenti liste"))
                Exit Sub
            End If

            For Each drwSuli In dtbLista.Rows
                strResult &= vbCrLf & NTSCInt(drwSuli.Item("tb_codsuli")).ToString & " - " & NTSCStr(drwSuli.Item("tb_dessuli"))
            Next

            ' A blank answer is taken as a cancel and ends the handler silently.
            strResult = oApp.InputBoxNew(strResult, "")

            If strResult.Trim = "" Then
                Exit Sub
            End If

            ' The numeric check runs before the Select below because the answer is concatenated
            ' straight into the filter expression, so input such as "abc" would otherwise break
            ' the filter.
            If Not IsNumeric(strResult) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130391127651248696, "Numero lista inesistente"))
                Exit Sub
            End If

            ' Accepts only a code that appears in the lists just loaded. For input "3" the filter
            ' is "tb_codsuli = 3".
            If dtbLista.Select("tb_codsuli = " & strResult).Length = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130391128028627086, "Numero lista inesistente"))
                Exit Sub
            End If

            AggiungiLista(NTSCInt(strResult))

        Catch ex As Exception
            strError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            dtbLista.Clear()
        End Try

    End Sub

    Public Overridable Sub cmdNotifiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNotifiche.Click
        Dim nUser As Integer = 0
        ' This local shadows the control's oParent field, which is why the company code below is
        ' read through Me.oParent.
        Dim oParent As New CLE__CLDP
        Dim strError As String
        Try
            Dim strUser As String = ""
            Dim drwUser As DataRow

            'Read Users
            If Not grUser Is Nothing Then
                For Each drwUser In dsUser.Tables("USER").Rows
                    ' In grid mode a non-zero dPar1 in the row tag marks a list entry, as set by
                    ' AggiungiLista; otherwise strPar1 carries the user name.
                    If Not CType(drwUser("xx_tag"), CLE__CLDP).dPar1 = 0 Then
                        strUser &= oCleSoci.GetUserDaLista(NTSCInt(CType(drwUser("xx_tag"), CLE__CLDP).dPar1))
                    Else
                        strUser &= CType(drwUser("xx_tag"), CLE__CLDP).strPar1 & ","
                    End If
                Next
            Else
                For nUser = 0 To arUser.Count - 1
                    ' Lists and single users share arUser, so the runtime type name tells them
                    ' apart.
                    If arUser(nUser).GetType.ToString = "SytaVan.NTSXXLISR" Then
                        strUser &= oCleSoci.GetUserDaLista(CType(arUser(nUser), NTSXXLISR).lLista)
                    Else
                        strUser &= CType(arUser(nUser), NTSXXUSER).strUser & ","
                    End If
                Next
            End If

            ' The current user is appended last, so with "anna," collected the array passed on is
            ' {"anna", current user}.
            If strUser.Length > 0 Then
                strUser &= oApp.User.Nome
                oCleSoci.PreparaDatiConfigNotifichePost(strUser.Split(","c), dsTopic)
            Else
                ' With no recipients, the current user is written as the sender on the first
                ' SUPOSTT row, which must already exist, and no user array is passed.
                dsTopic.Tables("SUPOSTT").Rows(0).Item("spt_opnome") = oApp.User.Nome
                oCleSoci.PreparaDatiConfigNotifichePost(Nothing, dsTopic)
            End If

            ' The prepared SUPOSTN table is handed to FRMXXNOTP through ctlPar1 of the local
            ' parameter object.
            oParent.ctlPar1 = dsTopic.Tables("SUPOSTN")
            oMenu.RunChild("SytaVan", "FRMXXNOTP", "", Me.oParent.DittaCorrente, "", "BNXXSOCI", oParent, "", True, True)

        Catch ex As Exception
            strError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#Region "Gestionali"

    ''' <summary>
    ''' Each Aggiungi wrapper below maps its keys onto a fixed layout: strPar1 holds the kind
    ''' letter, strPar2 the company or URL, strPar3 and strPar4 codes, and dPar1 to dPar3 numbers.
    ''' Like the others, this one returns False when an exception is logged.
    ''' </summary>
    Public Overridable Function AggiungiOff(ByVal strDitta As String, ByVal strTipoDoc As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer, ByVal lVers As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "G"
            oPar.strPar2 = strDitta
            oPar.strPar3 = strTipoDoc
            oPar.strPar4 = strSerie
            oPar.dPar1 = lAnno
            oPar.dPar2 = lNum
            oPar.dPar3 = lVers
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    Public Overridable Function AggiungiOrd(ByVal strDitta As String, ByVal strTipoDoc As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer) As Boolean
        Dim oPar As New CLE__CLDP
        Try
            oPar.strPar1 = "O"
            oPar.strPar2 = strDitta
            oPar.strPar3 = strTipoDoc
            oPar.strPar4 = strSerie
            oPar.dPar1 = lAnno
            oPar.dPar2 = lNum
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiDoc(ByVal strDitta As String, ByVal strTipoDoc As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNum As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "D"
            oPar.strPar2 = strDitta
            oPar.strPar3 = strTipoDoc
            oPar.strPar4 = strSerie
            oPar.dPar1 = lAnno
            oPar.dPar2 = lNum
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' Only the URL is set; no company code is carried for this kind.
    ''' </summary>
    Public Overridable Function AggiungiWeb(ByVal strUrl As String) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "W"
            oPar.strPar2 = strUrl
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiConto(ByVal strDitta As String, ByVal lConto As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "C"
            oPar.strPar2 = strDitta
            oPar.dPar1 = lConto
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    Public Overridable Function AggiungiArt(ByVal strDitta As String, ByVal strArt As String) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "A"
            oPar.strPar2 = strDitta
            oPar.strPar3 = strArt
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiWss(ByVal strDitta As String, ByVal lWss As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "S"
            oPar.strPar2 = strDitta
            oPar.dPar1 = lWss
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiLead(ByVal strDitta As String, ByVal lLead As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "L"
            oPar.strPar2 = strDitta
            oPar.dPar1 = lLead
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiAttivit(ByVal strDitta As String, ByVal lCrac As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "Y"
            oPar.strPar2 = strDitta
            oPar.dPar1 = lCrac
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggiungiOpportun(ByVal strDitta As String, ByVal lOpportun As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Try
            oPar.strPar1 = "K"
            oPar.strPar2 = strDitta
            oPar.dPar1 = lOpportun
            Return AggiungiGestionale(oPar)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' The result is True once the entry has been added, and False, the Boolean default, if an
    ''' exception was logged.
    ''' </summary>
    Public Overridable Function AggiungiGestionale(ByVal oPar As CLE__CLDP) As Boolean
        Dim strTesto As String = ""
        Dim ceGest As NTSXXGEST
        Dim strErr As String
        Try
            'se sono nei fail
            If Not grFile Is Nothing Then
                ' In grid mode the NTSXXGEST is only a temporary renderer. It is placed in pnRight
                ' while NTSSetParam fills its two labels, then taken out and disposed, and only
                ' the text is kept.
                ceGest = New NTSXXGEST
                pnRight.Controls.Add(ceGest)
                ceGest.NTSSetParam(oMenu, "", "BNXXNEWT", oPar)
                pnRight.Controls.Remove(ceGest)
                strTesto = ceGest.lbLinea1.Text & vbCrLf & ceGest.lbLinea2.Text
                ceGest.Dispose()
                ceGest = Nothing
                ' An entry whose labels come out blank adds no row.
                If Not strTesto.Trim = "" Then
                    dsFile.Tables("FILE").Rows.Add(oPar, strTesto)
                End If
                dsFile.Tables("FILE").AcceptChanges()
            Else
                ' sono in BIS
                ceGest = New NTSXXGEST
                ' In the other mode the control itself becomes the entry. Its Rimosso and
                ' GestSelezionato events are wired to the removal and selection handlers, and it
                ' is appended to arFile, whose order sets its stacking position.
                Me.pnFileScroll.Controls.Add(ceGest)
                ceGest.NTSSetParam(oMenu, "", "BNXXNEWT", oPar)
                AddHandler ceGest.Rimosso, AddressOf RimuoviFile
                AddHandler ceGest.GestSelezionato, AddressOf FileSelezionato
                arFile.Add(ceGest)
                lbBackColor4.SendToBack()
            End If

            Call RicreaListaFile()

            Return True
        Catch ex As Exception
            strErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Outside BIS, or for an empty path, a NTSXXFILE control is added directly. In BIS a non-empty
    ''' file becomes a gestionale of kind "F" carrying the path and id.
    ''' </summary>
    Public Overridable Function AggiungiFile(ByVal strFile As String, ByVal strId As String) As Boolean
        Dim oPar As New CLE__CLDP
        Try
            If Not CLN__STD.IsBis OrElse strFile = "" Then
                Dim ceFile As New NTSXXFILE
                Me.pnFileScroll.Controls.Add(ceFile)
                oPar.strPar1 = strFile
                oPar.strPar2 = strId
                ceFile.NTSSetParam(oMenu, "", "BNXXNEWT", oPar)
                AddHandler ceFile.Rimosso, AddressOf RimuoviFile
                AddHandler ceFile.FileSelezionato, AddressOf FileSelezionato
                arFile.Add(ceFile)
                lbBackColor4.SendToBack()
                Call RicreaListaFile()
            Else
                oPar.strPar1 = "F"
                oPar.strPar2 = strFile
                oPar.strPar3 = strId
                Return AggiungiGestionale(oPar)
            End If
            Return True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Compares the strId of each NTSXXFILE item in arFile with the given id.
    ''' </summary>
    Public Overridable Function EsisteFile(ByVal strID As String) As Boolean
        Dim nIdx As Integer
        Try

            For nIdx = 0 To arFile.Count - 1
                ' Only NTSXXFILE entries are checked, so gestionali kept in arFile never match an
                ' id.
                If TypeOf arFile(nIdx) Is NTSXXFILE AndAlso CType(arFile(nIdx), NTSXXFILE).strId = strID Then
                    Return True
                End If
            Next nIdx

            Return False

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    ''' <summary>
    ''' In grid mode ceControl is ignored: the row removed is the one whose tag equals that of the
    ''' grid's current row, and nothing is removed when no row is current.
    ''' </summary>
    Public Overridable Function CancellaFile(ByVal ceControl As Control) As Boolean
        Dim nFile As Integer
        Dim drwFile As DataRow
        Try
            If Not grFile Is Nothing Then
                If Not grvFile.NTSGetCurrentDataRow Is Nothing Then
                    For Each drwFile In dsFile.Tables("FILE").Rows
                        If drwFile.Item("xx_tag").Equals(grvFile.NTSGetCurrentDataRow.Item("xx_tag")) Then
                            drwFile.Delete()
                            dsFile.Tables("FILE").AcceptChanges()
                            Exit For
                        End If
                    Next
                End If
                Return True
            Else
                For nFile = 0 To arFile.Count - 1
                    ' Exit For is required, because RemoveAt shrinks arFile while the loop bound
                    ' was fixed at its old count.
                    If CType(arFile(nFile), Control) Is ceControl Then
                        CType(arFile(nFile), Control).Dispose()
                        arFile.RemoveAt(nFile)
                        Call RicreaListaFile()
                        Exit For
                    End If
                Next nFile
            End If
            Return True
        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Stacks the file controls at a 2-pixel gap and decides whether the vertical scrollbar is
    ''' needed. It returns at once in BIS when dsFile exists.
    ''' </summary>
    Public Overridable Function RicreaListaFile() As Boolean
        Dim nUser As Integer
        Try
            If CLN__STD.IsBis AndAlso Not dsFile Is Nothing Then
                Return True
            End If
            ' Resetting to the bottom panel's height first leaves that height in place when arFile
            ' is empty.
            Me.pnFileScroll.Height = pnFileBottom.Height
            For nUser = 0 To arFile.Count - 1
                ' Positions assume uniform height. With 40-pixel controls, the tops are 0, 42 and
                ' 84.
                CType(arFile(nUser), Control).Top = nUser * (CType(arFile(nUser), Control).Height + 2)
            Next
            If arFile.Count > 0 Then
                ' Total height is taken from the first control. Three 40-pixel controls give 3 *
                ' 42 = 126.
                pnFileScroll.Height = arFile.Count * (CType(arFile(0), Control).Height + 2)
            End If
            If pnFileScroll.Height > pnFileFill.Height Then
                If Not Me.vScrollFile.Visible Then
                    ' pnRight is widened only when the scrollbar changes from hidden to shown, and
                    ' narrowed below only on the reverse, so repeated calls do not keep resizing
                    ' it.
                    pnRight.Width += Me.vScrollFile.Width + 2
                End If
                Me.vScrollFile.Visible = True
                ' The range works in 5-pixel steps plus 9. A 126-pixel stack in an 80-pixel
                ' viewport gives Ceiling(46 / 5) + 9 = 19.
                Me.vScrollFile.Maximum = NTSCInt(Math.Ceiling((pnFileScroll.Height - pnFileFill.Height) / (5)) + 9)
            Else
                If Me.vScrollFile.Visible Then
                    pnRight.Width -= Me.vScrollFile.Width + 2
                End If
                Me.vScrollFile.Visible = False
                ' Once everything fits, the scrolled panel is moved back to the top so no entry
                ' stays hidden above the viewport.
                Me.pnFileScroll.Top = 0
            End If
            Return True
        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    Public Overridable Function AggiungiLista(ByVal lLista As Integer) As Boolean
        Dim oPar As New CLE__CLDP

        Dim strTesto As String = ""
        Dim ceLista As NTSXXLISR
        Dim strErr As String
        Try
            ' A duplicate list is refused with False before any control is created.
            If EsisteLista(lLista) Then
                Return False
            End If

            'se sono nei fail
            If Not grUser Is Nothing Then
                ceLista = New NTSXXLISR
                Me.pnLeft.Controls.Add(ceLista)
                ' dPar1 holds the list number, which later marks the row as a list when
                ' notifications are built.
                oPar.dPar1 = lLista
                ceLista.NTSSetParam(oMenu, "", "BNXXNEWT", oPar)
                pnLeft.Controls.Remove(ceLista)
                strTesto = ceLista.lbLista.Text
                ' dPar2 is read from the first TABSULI row loaded by the temporary control. If
                ' that table has no rows, the exception is logged and the function returns False
                ' without adding a row.
                oPar.dPar2 = NTSCInt(ceLista.dsLista.Tables("TABSULI").Rows(0).Item("tb_codsuli"))
                ceLista.Dispose()
                ceLista = Nothing
                If Not strTesto.Trim = "" Then
                    dsUser.Tables("USER").Rows.Add(oPar, strTesto)
                End If
                dsUser.Tables("USER").AcceptChanges()
            Else
                ' sono in BIS
                ceLista = New NTSXXLISR
                Me.pnUserScroll.Controls.Add(ceLista)
                oPar.dPar1 = lLista
                ceLista.NTSSetParam(oMenu, "", "BNXXNEWT", oPar)
                ' The list control is centred horizontally in the user scroll panel.
                ceLista.Left = NTSCInt((Me.pnUserScroll.Width - ceLista.Width) / 2)
                AddHandler ceLista.RimuoviLista, AddressOf RimuoviLista
                AddHandler ceLista.ListaSelezionata, AddressOf SelezionaUser
                arUser.Add(ceLista)
                lbBackColor5.SendToBack()
            End If

            Call RicreaListaUtenti()

            Return True
        Catch ex As Exception
            strErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' In grid mode every row's dPar1 is compared. Single-user rows are not skipped, so a lookup
    ''' with lLista 0 may match them.
    ''' </summary>
    Public Overridable Function EsisteLista(ByVal lLista As Integer) As Boolean
        Dim nLista As Integer
        Dim drwLista As DataRow
        Try
            If Not grUser Is Nothing Then
                For Each drwLista In dsUser.Tables("USER").Rows
                    If CType(drwLista("xx_tag"), CLE__CLDP).dPar1 = lLista Then
                        Return True
                    End If
                Next
            Else
                For nLista = 0 To arUser.Count - 1
                    If arUser(nLista).GetType.ToString = "SytaVan.NTSXXLISR" Then
                        If CType(arUser(nLista), NTSXXLISR).lLista = lLista Then
                            Return True
                        End If
                    End If
                Next nLista
            End If

            Return False

        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

#End Region

End Class
