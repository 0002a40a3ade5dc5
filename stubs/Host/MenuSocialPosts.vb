' Stand-in for the ERP host: the wall's reading of the social posts and the default permissions of a new
' post, members of the host's menu object. Not the real host; see README.md.

Namespace SytaVan

    Partial Public Class CLE__MENU

        ''' <summary>Codes of the document types (TESTMAG) and of the order types (TESTORD) in FILTRI.xx_allegati.</summary>
        Private Const TIPI_DOCUMENTO As String = "ABCDEFIJKLMNPSTUWZ(£"
        Private Const TIPI_ORDINE As String = "#$HOQRVXY"

        ''' <summary>
        ''' The wall: the latest nMax posts the operator may see (author, public, or addressed to the
        ''' operator through a relation or a list), most recently active first, each with its latest
        ''' comment (reserved comments only for internal operators). dttFiltri (one FILTRI row, or
        ''' Nothing) narrows them: author, commenter (the same user in both = either), dates, text
        ''' (post or comments, plain or as RTF), and the attachment kind with its keys.
        ''' </summary>
        Public Function SocialGetNotizie(ByVal nMax As Integer, ByVal dttFiltri As DataTable, ByRef dttOut As DataTable) As Boolean
            Try
                Dim lstPar As New List(Of Object) From {App.User.Nome, App.User.SocialUser, App.Ditta, nMax}
                Dim strComm As String = "FROM supostco c WHERE c.spc_postid = t.spt_postid AND (c.spc_riservato <> 'S' OR @p1 = 'I')"
                Dim strWhere As String =
                    "(t.spt_opnome = @p0" &
                    " OR (NOT EXISTS (SELECT 1 FROM supostar WHERE spar_postid = t.spt_postid) AND NOT EXISTS (SELECT 1 FROM supostal WHERE spa_postid = t.spt_postid))" &
                    " OR EXISTS (SELECT 1 FROM supostar JOIN surelaz ON sur_relid = spar_relid WHERE spar_postid = t.spt_postid AND sur_opnome2 = @p0)" &
                    " OR EXISTS (SELECT 1 FROM supostal JOIN surelazl ON srl_codsuli = spa_codsuli JOIN surelaz ON sur_relid = srl_relid WHERE spa_postid = t.spt_postid AND sur_opnome2 = @p0))"
                If dttFiltri IsNot Nothing AndAlso dttFiltri.Rows.Count > 0 Then
                    Dim dtr As DataRow = dttFiltri.Rows(0)
                    Dim P As Func(Of Object, String) = Function(o As Object)
                                                           lstPar.Add(o)
                                                           Return "@p" & (lstPar.Count - 1)
                                                       End Function
                    Dim strCreato As String = FiltroStr(dtr, "xx_creato").Trim
                    Dim strCommentato As String = FiltroStr(dtr, "xx_commentato").Trim
                    Dim strDiCreato As String = "t.spt_opnome = " & P(strCreato)
                    Dim strDiCommentato As String = "EXISTS (SELECT 1 " & strComm & " AND c.spc_opnome = " & P(strCommentato) & ")"
                    If strCreato <> "" AndAlso strCreato = strCommentato Then
                        strWhere &= " AND (" & strDiCreato & " OR " & strDiCommentato & ")"
                    Else
                        If strCreato <> "" Then strWhere &= " AND " & strDiCreato
                        If strCommentato <> "" Then strWhere &= " AND " & strDiCommentato
                    End If
                    If dttFiltri.Columns.Contains("xx_datada") AndAlso Not IsDBNull(dtr("xx_datada")) Then strWhere &= " AND t.spt_dtorpost >= " & P(CDate(dtr("xx_datada")).Date)
                    If dttFiltri.Columns.Contains("xx_dataa") AndAlso Not IsDBNull(dtr("xx_dataa")) Then strWhere &= " AND t.spt_dtorpost < " & P(CDate(dtr("xx_dataa")).Date.AddDays(1))
                    Dim strTesto As String = FiltroStr(dtr, "xx_testo").Trim.ToLower
                    If strTesto <> "" Then
                        Dim strRtf As String = FiltroStr(dtr, "xx_rtf").Trim.ToLower
                        If strRtf = "" Then strRtf = strTesto
                        Dim pT As String = P(strTesto), pR As String = P(strRtf)
                        strWhere &= " AND (strpos(lower(t.spt_testo), " & pT & ") > 0 OR strpos(lower(t.spt_testo), " & pR & ") > 0" &
                                    " OR EXISTS (SELECT 1 " & strComm & " AND (strpos(lower(c.spc_testo), " & pT & ") > 0 OR strpos(lower(c.spc_testo), " & pR & ") > 0)))"
                    End If
                    Dim strAll As String = FiltroStr(dtr, "xx_allegati").Trim
                    Dim strD As String = ""
                    Dim lAnno As Integer = FiltroInt(dtr, "xx_anno"), lNum As Integer = FiltroInt(dtr, "xx_num"), lClie As Integer = FiltroInt(dtr, "xx_clie")
                    Dim strSerie As String = FiltroStr(dtr, "xx_serie").Trim
                    Dim strNome As String = FiltroStr(dtr, "xx_nomefile").Trim.ToLower
                    Select Case True
                        Case strAll = "" OrElse strAll = "0"
                        Case strAll = "1", strAll = "2"
                            strD = "d.spd_tipo = " & P(If(strAll = "1", "F", "W"))
                            If strNome <> "" Then strD &= " AND strpos(lower(d.spd_path), " & P(strNome) & ") > 0"
                        Case strAll = "3"
                            strD = "d.spd_tipo = 'C'" & If(lClie <> 0, " AND d.spd_conto = " & P(lClie), "")
                        Case strAll = "4"
                            strD = "d.spd_tipo = 'A'"
                            If FiltroStr(dtr, "xx_codart").Trim <> "" Then strD &= " AND TRIM(d.spd_codart) = " & P(FiltroStr(dtr, "xx_codart").Trim)
                        Case strAll = "5"
                            strD = "d.spd_tipo = 'L'" & If(lClie <> 0, " AND d.spd_int1 = " & P(lClie), "")
                        Case strAll = "6", strAll = "7"
                            strD = "d.spd_tipo = " & P(If(strAll = "6", "Y", "K")) & If(lNum <> 0, " AND d.spd_int1 = " & P(lNum), "")
                        Case strAll = "!", TIPI_DOCUMENTO.Contains(strAll), TIPI_ORDINE.Contains(strAll)
                            If strAll = "!" Then
                                strD = "d.spd_tipo = 'G'"
                                If FiltroInt(dtr, "xx_vers") <> 0 Then strD &= " AND d.spd_vers = " & P(FiltroInt(dtr, "xx_vers"))
                            Else
                                strD = "d.spd_tipo = " & P(If(TIPI_ORDINE.Contains(strAll), "O", "D")) & " AND d.spd_tipork = " & P(strAll)
                            End If
                            If lAnno > 1900 Then strD &= " AND d.spd_anno = " & P(lAnno)
                            If strSerie <> "" Then strD &= " AND TRIM(d.spd_serie) = " & P(strSerie)
                            If lNum <> 0 Then strD &= " AND d.spd_numdoc = " & P(lNum)
                    End Select
                    If strD <> "" Then
                        If strAll <> "1" AndAlso strAll <> "2" Then strD &= " AND d.codditt = @p2"
                        strWhere &= " AND EXISTS (SELECT 1 FROM supostd d WHERE d.spd_postid = t.spt_postid AND " & strD & ")"
                    End If
                End If
                dttOut = HostDb.Query("SELECT t.spt_postid, t.spt_dtorpost, t.spt_opnome, t.spt_testo, c.spc_dtorcomm," &
                                      " COALESCE(c.spc_opnome, '') AS spc_opnome, COALESCE(c.spc_testo, '') AS spc_testo" &
                                      " FROM supostt t LEFT JOIN LATERAL (SELECT c.spc_dtorcomm, c.spc_opnome, c.spc_testo " & strComm &
                                      " ORDER BY c.spc_riga DESC LIMIT 1) c ON TRUE WHERE " & strWhere &
                                      " ORDER BY GREATEST(t.spt_dtorpost, c.spc_dtorcomm) DESC, t.spt_postid DESC LIMIT @p3", lstPar.ToArray)
                dttOut.TableName = "NOTIZIE"
                Return True
            Catch ex As Exception
                App.MsgBoxErr(ex.Message)
                Return False
            End Try
        End Function

        Private Function FiltroStr(ByVal dtr As DataRow, ByVal strCol As String) As String
            If Not dtr.Table.Columns.Contains(strCol) OrElse IsDBNull(dtr(strCol)) Then Return ""
            Return CStr(dtr(strCol))
        End Function

        Private Function FiltroInt(ByVal dtr As DataRow, ByVal strCol As String) As Integer
            Dim str As String = FiltroStr(dtr, strCol).Trim
            If str = "" Then Return 0
            Return CInt(str)
        End Function

        ''' <summary>Default permissions of a new post (comment, vote, modify: S all, N nobody, I/E/G that social type), from the settings.</summary>
        Public Sub SocialLeggiDefault(ByRef dttOut As DataTable)
            dttOut = New DataTable("DEFAULT")
            For Each strCol As String In New String() {"spt_cancomm", "spt_canilike", "spt_canmodi"}
                dttOut.Columns.Add(strCol, GetType(String))
            Next
            dttOut.Rows.Add(Setting("DefaultCanComm", "S"), Setting("DefaultCanILike", "S"), Setting("DefaultCanModi", "S"))
        End Sub

    End Class

End Namespace
