' Handles the user actions of a control where a topic is composed: opening an attached reference,
' scrolling the file and user panels, following links in the message, editing permissions and
' confirming the topic. Each reference carries a one-letter type code. It is held either as a FILE
' grid row with a CLE__CLDP in xx_tag or as an object in arFile. The same codes drive
' cmdApriFile_Click, which opens the matching form, and cmdConferma_Click, which writes the
' reference into SUPOSTD. Confirmation fills dsTopic and hands it to oCleSoci.SalvaTopic, and
' every handler sends its exceptions to GestError rather than letting them escape.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__SQL

Partial Public Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl

#Region "Form Designer Property"

#End Region

    ''' <summary>
    ''' Opens whatever the selected FILE grid row refers to, choosing the action from oCle.strPar1.
    ''' The other CLE__CLDP fields are read according to the same layout that cmdConferma_Click
    ''' copies into SUPOSTD.
    ''' </summary>
    Public Sub cmdApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApriFile.Click
        Dim oCle As CLE__CLDP = Nothing
        Dim oRowFile As DataRow
        Dim dTipoDoc As New DataTable
        Dim strTipoDoc As String

        Try
            ' The current row is accepted only if its xx_tag equals the tag of some row in the
            ' FILE table. With no current row or no match, oCle stays Nothing and the method
            ' returns without opening anything.
            If Me.grvFile.NTSGetCurrentDataRow IsNot Nothing Then
                For Each oRowFile In Me.dsFile.Tables("FILE").Rows
                    If oRowFile("xx_tag").Equals(Me.grvFile.NTSGetCurrentDataRow.Item("xx_tag")) Then
                        oCle = Me.grvFile.NTSGetCurrentDataRow.Item("xx_tag")
                        Exit For
                    End If
                Next
            End If

            If oCle Is Nothing Then Exit Sub

            Dim strCommand As String = ""
            ' This inner handler catches failures of the open step itself, such as a lookup that
            ' returns no row before Rows(0) is read. The outer handler then only sees failures
            ' while locating the row.
            Try
                Select Case oCle.strPar1

                    Case "F"    'File system
                        Me.oParent.IS_ShowFileOnSbc(oCle.strPar2)
                        'Aprire doc.manager
                    Case "D"
                        ' Builds "APRI;" followed by type, year padded to 4 digits, series and
                        ' number padded to 9. For example, strPar3 "X", dPar1 24, strPar4 "A" and
                        ' dPar2 153 give "APRI;X;0024;A;000000153". strPar2 is passed as the
                        ' company argument, matching the codditt stored for this type on confirm.
                        strCommand = "APRI;" & oCle.strPar3 & ";" & CLN__STD.NTSCStr(oCle.dPar1).PadLeft(4, "0") & ";" & oCle.strPar4 & ";" & CLN__STD.NTSCStr(oCle.dPar2).PadLeft(9, "0")
                        oMenu.RunChild("SytaVan", "FRMVEBOLL", "", oCle.strPar2, "", "BNVEBOLL", Nothing, strCommand, False, False)

                    Case "O"
                        strCommand = "APRI;" & oCle.strPar3 & ";" & CLN__STD.NTSCStr(oCle.dPar1).PadLeft(4, "0") & ";" & oCle.strPar4 & ";" & CLN__STD.NTSCStr(oCle.dPar2).PadLeft(9, "0")
                        oMenu.RunChild("SytaVan", "FRMORGSOR", "", oCle.strPar2, "", "BNORGSOR", Nothing, strCommand, False, False)

                    Case "G"
                        ' Unlike D and O, this command has no type field and adds a version padded
                        ' to 9 digits. For example, dPar1 24, strPar4 "A", dPar2 153 and dPar3 2
                        ' give "APRI;0024;A;000000153;000000002".
                        strCommand = "APRI;" & CLN__STD.NTSCStr(oCle.dPar1).PadLeft(4, "0") & ";" & oCle.strPar4 & ";" & CLN__STD.NTSCStr(oCle.dPar2).PadLeft(9, "0") & ";" & CLN__STD.NTSCStr(oCle.dPar3).PadLeft(9, "0")
                        oMenu.RunChild("BSCRGSOF", "CLSCRGSOF", "", oCle.strPar2, "", "BNORGSOR", Nothing, strCommand, False, False)

                    Case "A"

                        'Leggere se è R/I o R/O
                        oMenu.ValCodiceDb(oCle.strPar3, oCle.strPar2, "ARTICO", "S", "", dTipoDoc, "", "", "")

                        ' The article code and company come from the first row read back into
                        ' dTipoDoc, not from oCle, so the record must exist in ARTICO.
                        strCommand = "APRI;" & CLN__STD.NTSCStr(dTipoDoc.Rows(0)("ar_codart"))

                        strTipoDoc = Me.oMenu.GetTipoArticolo(CLN__STD.NTSCStr(dTipoDoc.Rows(0)("codditt")), CLN__STD.NTSCStr(dTipoDoc.Rows(0)("ar_codart")))

                        ' Only the article kinds N, V and T open a form; any other value returned
                        ' by GetTipoArticolo leaves the click with no effect.
                        If strTipoDoc = "N" Then
                            oMenu.RunChild("SytaVan", "FRMMGARTI", "", CLN__STD.NTSCStr(dTipoDoc.Rows(0)("codditt")), "", "BNMGARTI", Nothing, strCommand, False, False)
                        ElseIf strTipoDoc = "V" Then
                            oMenu.RunChild("SytaVan", "FRMMGARTV", "", CLN__STD.NTSCStr(dTipoDoc.Rows(0)("codditt")), "", "BNMGARTV", Nothing, strCommand, False, False)
                        ElseIf strTipoDoc = "T" Then
                            oMenu.RunChild("SytaVan", "FRMTCARTV", "", CLN__STD.NTSCStr(dTipoDoc.Rows(0)("codditt")), "", "BNTCARTV", Nothing, strCommand, False, False)
                        End If

                    Case "C"
                        'Leggere la ditta del cliente
                        oMenu.ValCodiceDb(oCle.dPar1.ToString, oCle.strPar2, "ANAGRA", "N", "", dTipoDoc, "", "", "")

                        ' Here the customer is looked up by the numeric code in dPar1. The command
                        ' carries an_tipo and an_conto, and the form opens under the company read
                        ' from the record.
                        strCommand = "APRI;" & CLN__STD.NTSCStr(dTipoDoc.Rows(0)("an_tipo")) & ";" & CLN__STD.NTSCStr(dTipoDoc.Rows(0)("an_conto"))
                        oMenu.RunChild("SytaVan", "FRM__CLIE", "", CLN__STD.NTSCStr(dTipoDoc.Rows(0)("codditt")), "", "BN__CLIE", Nothing, strCommand, False, False)

                    ' Hyperlink, resource, timesheet, task and R references are accepted but open
                    ' nothing here.
                    Case "L"    'Collegamento ipertestuale

                    Case "W"
                        ' Web references pass the stored address in strPar2 to IS_ExecOnSbc.
                        Me.oParent.IS_ExecOnSbc("", oCle.strPar2)

                    Case "P"    'Selezione risorse

                    Case "T"    'Timesheet

                    Case "H"    'Tasks

                    Case "R"

                End Select

            Catch ex As System.Exception
                Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try

        Catch ex As System.Exception
            Dim err As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Clearing in Finally empties the lookup table whether the open succeeded, failed or
            ' returned early.
            dTipoDoc.Clear()
        End Try
    End Sub

    Public Sub vScrollFile_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles vScrollFile.Scroll
        Try
            ' Maps the scrollbar to a panel offset of minus five pixels per step, clamped so the
            ' panel never moves below its top. For example, Value 10 gives -10, which is not
            ' positive, so Top is -50, while Value -3 gives 3, so Top is 0.
            Me.pnFileScroll.Top = CLN__STD.NTSCInt(IIf(vScrollFile.Value * -1 > 0, 0, vScrollFile.Value * -1)) * 5

        Catch ex As System.Exception
            Dim err As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Sub vScrollUser_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles vScrollUser.Scroll
        Try
            ' The user panel uses the same five-pixel mapping and clamp as the file panel.
            Me.pnUserScroll.Top = CLN__STD.NTSCInt(IIf(vScrollUser.Value * -1 > 0, 0, vScrollUser.Value * -1)) * 5

        Catch ex As System.Exception
            Dim err As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub edMessaggio_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles edMessaggio.LinkClicked

        Try
            ' The clicked link text goes unchanged to NTSProcessStart, which is what opens it.
            Me.oParent.NTSProcessStart(e.LinkText, "")
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dsTopic from the editor and the reference and recipient sources, then saves it. Each
    ''' reference becomes a SUPOSTD row numbered from 1 in spd_riga, and each recipient becomes a
    ''' SUPOSTAL or SUPOSTAR row.
    ''' </summary>
    Public Sub cmdConferma_Click(sender As Object, e As System.EventArgs) Handles cmdConferma.Click
        Dim A As Integer, Oggetto As String, TipoRif As String
        Dim oCle As CLE__CLDP
        Dim oFile As NTSXXFILE, oDoc As NTSXXGEST
        Dim oRow As DataRow
        Dim oRowx As DataRow
        Dim Err As String

        Try


            ' Selecting everything first makes SelectedRtf return the whole formatted message, not
            ' just what the user had highlighted. As a side effect the editor's selection changes.
            Me.edMessaggio.SelectAll()

            'Impostazione testo
            Me.dsTopic.Tables("SUPOSTT").Rows(0).Item("spt_testo") = Me.edMessaggio.SelectedRtf

            'Impostare i riferimenti
            If Me.grFile IsNot Nothing Then

                ' collegamento con file Loffice
                For Each oRow In dsFile.Tables("FILE").Rows

                    Me.dsTopic.Tables("SUPOSTD").Rows.Add()
                    ' Rows.Add with no values appends a new row, and the last row is fetched back
                    ' so its columns can be set.
                    oRowx = Me.dsTopic.Tables("SUPOSTD").Rows(Me.dsTopic.Tables("SUPOSTD").Rows.Count - 1)

                    oCle = oRow("xx_tag")
                    ' A is not initialised and starts at 0 as an Integer, so grid rows get
                    ' spd_riga 1, 2, 3 and so on. It is incremented at the end of each pass.
                    oRowx.Item("spd_riga") = A + 1
                    ' Types with no case below (P and others) get only spd_riga and spd_tipo.
                    oRowx.Item("spd_tipo") = oCle.strPar1

                    ' D, O and G share the company, type, year, series and number columns, and G
                    ' also stores spd_vers. S, L, Y and K store only the company and an integer in
                    ' spd_int1.
                    Select Case oCle.strPar1
                        Case "F"
                            oRowx.Item("spd_tipo") = "F"
                            oRowx.Item("spd_path") = oCle.strPar2
                            oRowx.Item("spd_idfile") = oCle.strPar3
                        Case "D"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_tipork") = oCle.strPar3
                            oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oCle.dPar1)
                            oRowx.Item("spd_serie") = oCle.strPar4
                            oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oCle.dPar2)

                        Case "O"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_tipork") = oCle.strPar3
                            oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oCle.dPar1)
                            oRowx.Item("spd_serie") = oCle.strPar4
                            oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oCle.dPar2)

                        Case "G"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_tipork") = oCle.strPar3
                            oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oCle.dPar1)
                            oRowx.Item("spd_serie") = oCle.strPar4
                            oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oCle.dPar2)
                            oRowx.Item("spd_vers") = CLN__STD.NTSCInt(oCle.dPar3)

                        Case "W"
                            oRowx.Item("spd_path") = oCle.strPar2

                        Case "A"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_codart") = oCle.strPar3

                        Case "C"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_conto") = CLN__STD.NTSCInt(oCle.dPar1)
                        Case "S", "L", "Y", "K"
                            oRowx.Item("codditt") = oCle.strPar2
                            oRowx.Item("spd_int1") = CLN__STD.NTSCInt(oCle.dPar1)
                    End Select
                    oRowx = Nothing
                    A += 1
                Next

            Else

                ' collegamento con file Nets
                For A = 0 To arFile.Count - 1
                    Me.dsTopic.Tables("SUPOSTD").Rows.Add()
                    oRowx = Me.dsTopic.Tables("SUPOSTD").Rows(Me.dsTopic.Tables("SUPOSTD").Rows.Count - 1)
                    oRowx.Item("spd_riga") = A + 1

                    ' Objects are told apart by their exact full type name. An object of any other
                    ' type, including a derived one, gets a row with only spd_riga set.
                    Oggetto = arFile(A).GetType.ToString

                    Select Case Oggetto

                        Case "SytaVan.NTSXXFILE"
                            oFile = arFile(A)
                            oRowx.Item("spd_tipo") = "F"
                            oRowx.Item("spd_path") = oFile.strFile
                            oRowx.Item("spd_idfile") = oFile.strId

                        Case "SytaVan.NTSXXGEST"
                            oDoc = arFile(A)


                            ' The type code comes from the object, and its fields are then read
                            ' from row 0 of the table that matches the code, so that table must
                            ' hold at least one row.
                            oRowx.Item("spd_tipo") = oDoc.strTipo

                            TipoRif = oDoc.strTipo

                            Select Case TipoRif

                                Case "D"
                                    oRowx.Item("codditt") = CLN__STD.NTSCStr(oDoc.dttDoc.Rows(0).Item("codditt"))
                                    oRowx.Item("spd_tipork") = CLN__STD.NTSCStr(oDoc.dttDoc.Rows(0).Item("tm_tipork"))
                                    oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oDoc.dttDoc.Rows(0).Item("tm_anno"))
                                    oRowx.Item("spd_serie") = CLN__STD.NTSCStr(oDoc.dttDoc.Rows(0).Item("tm_serie"))
                                    oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oDoc.dttDoc.Rows(0).Item("tm_numdoc"))

                                Case "O"
                                    oRowx.Item("codditt") = CLN__STD.NTSCStr(oDoc.dttOrd.Rows(0).Item("codditt"))
                                    oRowx.Item("spd_tipork") = CLN__STD.NTSCStr(oDoc.dttOrd.Rows(0).Item("td_tipork"))
                                    oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oDoc.dttOrd.Rows(0).Item("td_anno"))
                                    oRowx.Item("spd_serie") = CLN__STD.NTSCStr(oDoc.dttOrd.Rows(0).Item("td_serie"))
                                    oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oDoc.dttOrd.Rows(0).Item("td_numord"))

                                Case "G"
                                    oRowx.Item("codditt") = CLN__STD.NTSCStr(oDoc.dttOff.Rows(0).Item("codditt"))
                                    oRowx.Item("spd_tipork") = CLN__STD.NTSCStr(oDoc.dttOff.Rows(0).Item("td_tipork"))
                                    oRowx.Item("spd_anno") = CLN__STD.NTSCInt(oDoc.dttOff.Rows(0).Item("td_anno"))
                                    oRowx.Item("spd_serie") = CLN__STD.NTSCStr(oDoc.dttOff.Rows(0).Item("td_serie"))
                                    oRowx.Item("spd_numdoc") = CLN__STD.NTSCInt(oDoc.dttOff.Rows(0).Item("td_numord"))
                                    oRowx.Item("spd_vers") = CLN__STD.NTSCInt(oDoc.dttOff.Rows(0).Item("td_vers"))

                                Case "W"
                                    ' Web references store the full absolute form of uriLink as
                                    ' the path.
                                    oRowx.Item("spd_path") = CStr(oDoc.uriLink.AbsoluteUri)

                                Case "A"
                                    oRowx.Item("codditt") = CLN__STD.NTSCStr(oDoc.dttArt.Rows(0).Item("codditt"))
                                    oRowx.Item("spd_codart") = CLN__STD.NTSCStr(oDoc.dttArt.Rows(0).Item("ar_codart"))

                                Case "C"
                                    oRowx.Item("codditt") = CLN__STD.NTSCStr(oDoc.dttConto.Rows(0).Item("codditt"))
                                    oRowx.Item("spd_conto") = CLN__STD.NTSCInt(oDoc.dttConto.Rows(0).Item("an_conto"))

                                Case "S", "L", "Y", "K"
                                    ' These types take company and number from the call parameters
                                    ' rather than from a data table, mirroring the grid branch.
                                    oRowx.Item("codditt") = oDoc.oCallParams.strPar2
                                    oRowx.Item("spd_int1") = CLN__STD.NTSCInt(oDoc.oCallParams.dPar1)

                            End Select

                    End Select
                    oRowx = Nothing
                Next
            End If


            'Impostazioni utenti
            If Me.grUser IsNot Nothing Then
                ' A tag with a nonzero dPar1 is treated as a list and stored in SUPOSTAL.
                ' Otherwise it is a single relation stored in SUPOSTAR, and in both cases dPar2
                ' supplies the code.
                For Each oRow In Me.dsUser.Tables("USER").Rows
                    If CType(oRow("xx_tag"), CLE__CLDP).dPar1 <> 0 Then
                        Me.dsTopic.Tables("SUPOSTAL").Rows.Add()
                        oRowx = Me.dsTopic.Tables("SUPOSTAL").Rows(Me.dsTopic.Tables("SUPOSTAL").Rows.Count - 1)
                        oRowx.Item("spa_codsuli") = CLN__STD.NTSCInt(CType(oRow("xx_tag"), CLE__CLDP).dPar2)
                        oRowx = Nothing
                    Else
                        Me.dsTopic.Tables("SUPOSTAR").Rows.Add()
                        oRowx = Me.dsTopic.Tables("SUPOSTAR").Rows(Me.dsTopic.Tables("SUPOSTAR").Rows.Count - 1)
                        oRowx.Item("spar_relid") = CLN__STD.NTSCInt(CType(oRow("xx_tag"), CLE__CLDP).dPar2)
                        oRowx = Nothing
                    End If
                Next
            Else
                ' Only NTSXXUSER and NTSXXLISR objects produce recipient rows; objects of any
                ' other type in arUser are skipped.
                For A = 0 To arUser.Count - 1
                    TipoRif = arUser(A).GetType.ToString
                    If TipoRif = "SytaVan.NTSXXUSER" Then
                        Me.dsTopic.Tables("SUPOSTAR").Rows.Add()
                        oRowx = Me.dsTopic.Tables("SUPOSTAR").Rows(Me.dsTopic.Tables("SUPOSTAR").Rows.Count - 1)
                        oRowx.Item("spar_relid") = CType(arUser(A), NTSXXUSER).dsUser.Tables("SURELAZ").Rows(0).Item("sur_relid")
                        oRowx = Nothing
                    ElseIf TipoRif = "SytaVan.NTSXXLISR" Then
                        Me.dsTopic.Tables("SUPOSTAL").Rows.Add()
                        oRowx = Me.dsTopic.Tables("SUPOSTAL").Rows(Me.dsTopic.Tables("SUPOSTAL").Rows.Count - 1)
                        oRowx.Item("spa_codsuli") = CType(arUser(A), NTSXXLISR).dsLista.Tables("TABSULI").Rows(0).Item("tb_codsuli")
                        oRowx = Nothing
                    End If
                Next
            End If


            ' AcceptChanges marks every row in dsTopic as Unchanged, including those just added,
            ' before the dataset is handed to SalvaTopic.
            Me.dsTopic.AcceptChanges()

            ' AnnullaTopic is raised only when SalvaTopic returns True. On False nothing is raised
            ' and the rows added above stay in dsTopic.
            If Me.oCleSoci.SalvaTopic(Me.dsTopic) Then
                RaiseEvent AnnullaTopic(Me, New NTSEventArgs("", ""))
            End If

        Catch ex As Exception
            Err = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the permissions dialog on the topic's SUPOSTT table and positions it relative to the
    ''' button.
    ''' </summary>
    Public Sub cmdPermessi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPermessi.Click
        Dim frmPerm As FRMXXPERM = Nothing
        Dim Par As New CLE__CLDP

        Try
            frmPerm = Me.NTSNewFormModal("FRMXXPERM")
            Par = New CLE__CLDP
            Par.ctlPar1 = Me.dsTopic.Tables("SUPOSTT")
            ' dPar1 is the screen Y just below the button and dPar2 the screen X of its centre.
            ' For example, a button at screen (200, 300), 24 high and 80 wide, gives dPar1 325 and
            ' dPar2 240.
            Par.dPar1 = Me.cmdPermessi.PointToScreen(New Point(0, 0)).Y + Me.cmdPermessi.Height + 1
            Par.dPar2 = Me.cmdPermessi.PointToScreen(New Point(0, 0)).X + CLN__STD.NTSCInt(Me.cmdPermessi.Width / 2)

            ' Leaving through Exit Sub inside Try still runs the Finally block, so the form is
            ' disposed even when Init fails.
            If Not frmPerm.Init(Me.oMenu, Par, Me.oParent.DittaCorrente, Nothing) Then Exit Sub
            frmPerm.ShowDialog()

        Catch ex As Exception
            Dim err As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If frmPerm IsNot Nothing Then frmPerm.Dispose()
            frmPerm = Nothing
        End Try
    End Sub

End Class
