Imports Npgsql

''' <summary>
''' The entity's look-ups of ERP records (documents, orders, offers, leads, WSS questions) and the
''' administration of social users (organisation chart, operator generation, purge of social data).
''' </summary>
Partial Public Class CLEXXSOCI

    ' The organisation chart loaded by CaricaOrganig: OrgaSalva, OrgaRipristina and bHasChangesOrga
    ' work on it without parameters.
    Protected dsOrgaCorr As DataSet
    Protected bOrgaInterno As Boolean
    Protected lOrgaConto As Integer

#Region " ERP records "

    ''' <summary>As Errore, but silent when a tile's loading thread is aborted (the tile is going away).</summary>
    Protected Sub ErroreErp(ByVal ex As Exception)
        If TypeOf ex Is Threading.ThreadAbortException Then Return
        Errore(ex)
    End Sub

    ''' <summary>Document header (TESTMAG); 0 rows when it does not exist. Blank series match "".</summary>
    Public Overridable Function GetTestmag(ByVal strDitta As String, ByVal strTipork As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNumdoc As Integer, ByRef dtt As DataTable) As Boolean
        Try
            dtt = Query("TESTMAG", "SELECT codditt, tm_tipork, tm_anno, tm_serie, tm_numdoc, tm_conto, tm_totdoc FROM testmag" &
                        " WHERE codditt = @p0 AND tm_tipork = @p1 AND tm_anno = @p2 AND trim(tm_serie) = trim(@p3) AND tm_numdoc = @p4",
                        If(strDitta, ""), If(strTipork, ""), lAnno, If(strSerie, ""), lNumdoc)
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>Order header (TESTORD).</summary>
    Public Overridable Function GetTestord(ByVal strDitta As String, ByVal strTipork As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNumord As Integer, ByRef dtt As DataTable) As Boolean
        Try
            dtt = Query("TESTORD", "SELECT codditt, td_tipork, td_anno, td_serie, td_numord, td_conto, td_totdoc FROM testord" &
                        " WHERE codditt = @p0 AND td_tipork = @p1 AND td_anno = @p2 AND trim(td_serie) = trim(@p3) AND td_numord = @p4",
                        If(strDitta, ""), If(strTipork, ""), lAnno, If(strSerie, ""), lNumord)
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>Offer header (TESTOFF) of one revision. Tipork "!" (or blank) is any offer type.</summary>
    Public Overridable Function GetTestoff(ByVal strDitta As String, ByVal strTipork As String, ByVal lAnno As Integer, ByVal strSerie As String, ByVal lNumord As Integer, ByVal lVers As Integer, ByRef dtt As DataTable) As Boolean
        Try
            dtt = Query("TESTOFF", "SELECT codditt, td_tipork, td_anno, td_serie, td_numord, td_vers, td_conto, td_totdoc FROM testoff" &
                        " WHERE codditt = @p0 AND (td_tipork = @p1 OR @p1 IN ('!', '')) AND td_anno = @p2 AND trim(td_serie) = trim(@p3)" &
                        " AND td_numord = @p4 AND td_vers = @p5",
                        If(strDitta, ""), If(strTipork, ""), lAnno, If(strSerie, ""), lNumord, lVers)
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>Lead code of the company's lead linked to customer lConto, 0 when there is none.</summary>
    Public Overridable Function VerificaClienteLead(ByVal strDitta As String, ByVal lConto As Integer) As Integer
        Try
            Dim o As Object = Scalar("SELECT le_codlead FROM leads WHERE codditt = @p0 AND le_conto = @p1 ORDER BY le_codlead LIMIT 1", If(strDitta, ""), lConto)
            If o Is Nothing Then Return 0
            Return CInt(o)
        Catch ex As Exception
            ErroreErp(ex)
            Return 0
        End Try
    End Function

    ''' <summary>WSS help-desk question lQuesito (0 or 1 row).</summary>
    Public Overridable Function GetWss(ByVal strDitta As String, ByVal lQuesito As Integer, ByRef dtt As DataTable) As Boolean
        Try
            dtt = Query("WSS", "SELECT qs_numero, qs_opnomeinc, qs_tipobug, qs_descr FROM wssques WHERE qs_numero = @p0", lQuesito)
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The social operators (og_coperat) of account lConto's people in the current company.
    ''' strFiltro: role codes (og_codruaz) separated by "," ";" or "|" to keep, all when empty.
    ''' bFlag: True leaves out the current user.
    ''' </summary>
    Public Overridable Function GetOperatConto(ByVal lConto As Integer, ByVal strFiltro As String, ByVal bFlag As Boolean, ByRef dtt As DataTable) As Boolean
        Try
            Dim aRuoli As Integer() = (From s In If(strFiltro, "").Split(New Char() {","c, ";"c, "|"c}) Where IsNumeric(s.Trim) Select CInt(s.Trim)).ToArray
            dtt = Query("ORGANIG", "SELECT og.og_conto, og.og_progr, og.og_coperat, og.og_descont, og.og_descont2, og.og_codruaz, og.og_email" &
                        " FROM organig og JOIN operat o ON o.opnome = og.og_coperat" &
                        " WHERE og.codditt = @p0 AND og.og_conto = @p1 AND o.opsutipo <> ''" &
                        " AND (cardinality(@p2) = 0 OR og.og_codruaz = ANY(@p2)) AND NOT (@p3 AND og.og_coperat = @p4)" &
                        " ORDER BY og.og_progr", oApp.Ditta, lConto, aRuoli, bFlag, oApp.User.Nome)
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

#End Region

#Region " Organisation chart "

    ''' <summary>
    ''' People of the internal organisation (og_conto 0) or of account lConto, split into SOCIAL
    ''' (linked to an operator with a social type) and NOSOCIAL (editable, with the tick xx_sel).
    ''' An external choice without an account gives two empty tables.
    ''' </summary>
    Public Overridable Function CaricaOrganig(ByVal bInterno As Boolean, ByVal lConto As Integer, ByRef dsOrga As DataSet) As Boolean
        Try
            Dim lC As Integer = If(bInterno, 0, lConto)
            Dim bOk As Boolean = bInterno OrElse lConto <> 0
            Dim ds As New DataSet("ORGA")
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "NOSOCIAL", "SELECT 'N'::varchar AS xx_sel, og.codditt, og.og_conto, og.og_progr, og.og_titolo, og.og_descont," &
                                      " og.og_descont2, og.og_codruaz, coalesce(r.tb_desruaz, '') AS xx_codruaz, og.og_email, og.og_coperat" &
                                      " FROM organig og LEFT JOIN tabruaz r ON r.tb_codruaz = og.og_codruaz LEFT JOIN operat o ON o.opnome = og.og_coperat" &
                                      " WHERE og.codditt = @p0 AND og.og_conto = @p1 AND @p2 AND coalesce(o.opsutipo, '') = '' ORDER BY og.og_progr",
                                      oApp.Ditta, lC, bOk))
                ds.Tables.Add(QueryOn(conn, "SOCIAL", "SELECT og.og_progr AS ogs_progr, og.og_titolo AS ogs_titolo, og.og_descont AS ogs_descont," &
                                      " og.og_descont2 AS ogs_descont2, og.og_codruaz AS ogs_codruaz, coalesce(r.tb_desruaz, '') AS xxs_codruaz," &
                                      " og.og_email AS ogs_email, og.og_coperat AS ogs_coperat" &
                                      " FROM organig og LEFT JOIN tabruaz r ON r.tb_codruaz = og.og_codruaz JOIN operat o ON o.opnome = og.og_coperat" &
                                      " WHERE og.codditt = @p0 AND og.og_conto = @p1 AND @p2 AND o.opsutipo <> '' ORDER BY og.og_progr",
                                      oApp.Ditta, lC, bOk))
            End Using
            ' New rows typed in the grid belong to the chosen account of the current company.
            With ds.Tables("NOSOCIAL").Columns
                .Item("xx_sel").DefaultValue = "N"
                .Item("codditt").DefaultValue = oApp.Ditta
                .Item("og_conto").DefaultValue = lC
            End With
            ds.AcceptChanges()
            dsOrgaCorr = ds
            bOrgaInterno = bInterno
            lOrgaConto = lC
            dsOrga = ds
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>True when the NOSOCIAL rows loaded by CaricaOrganig have unsaved changes.</summary>
    Public ReadOnly Property bHasChangesOrga() As Boolean
        Get
            If dsOrgaCorr Is Nothing OrElse Not dsOrgaCorr.Tables.Contains("NOSOCIAL") Then Return False
            Return dsOrgaCorr.Tables("NOSOCIAL").GetChanges() IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Writes the NOSOCIAL changes to ORGANIG (new rows get the next og_progr of the account),
    ''' in one transaction, then accepts them. bDelete: the call that follows a row deletion.
    ''' </summary>
    Public Overridable Function OrgaSalva(Optional ByVal bDelete As Boolean = False) As Boolean
        Try
            If dsOrgaCorr Is Nothing Then Return True
            Dim dtt As DataTable = dsOrgaCorr.Tables("NOSOCIAL")
            If dtt.GetChanges() Is Nothing Then Return True
            ' A person needs a surname or a name, and an operator typed by hand must exist.
            For Each dtr As DataRow In dtt.Rows
                If dtr.RowState <> DataRowState.Added AndAlso dtr.RowState <> DataRowState.Modified Then Continue For
                If CStr(dtr("og_descont")).Trim = "" AndAlso CStr(dtr("og_descont2")).Trim = "" Then
                    Throw New Exception("Indicare il cognome o il nome della persona.")
                End If
                If CStr(dtr("og_coperat")).Trim <> "" AndAlso Scalar("SELECT opnome FROM operat WHERE opnome = @p0", CStr(dtr("og_coperat")).Trim) Is Nothing Then
                    Throw New Exception("Operatore inesistente: " & CStr(dtr("og_coperat")).Trim)
                End If
            Next
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    For Each dtr As DataRow In dtt.Rows
                        Select Case dtr.RowState
                            Case DataRowState.Deleted
                                ExecOn(conn, "DELETE FROM organig WHERE codditt = @p0 AND og_conto = @p1 AND og_progr = @p2",
                                       dtr("codditt", DataRowVersion.Original), dtr("og_conto", DataRowVersion.Original), dtr("og_progr", DataRowVersion.Original))
                            Case DataRowState.Added
                                dtr("codditt") = oApp.Ditta
                                dtr("og_conto") = lOrgaConto
                                dtr("og_progr") = CInt(ScalarOn(conn, "SELECT coalesce(max(og_progr), 0) + 1 FROM organig WHERE codditt = @p0 AND og_conto = @p1", oApp.Ditta, lOrgaConto))
                                ExecOn(conn, "INSERT INTO organig (codditt, og_conto, og_progr, og_titolo, og_descont, og_descont2, og_codruaz, og_email, og_coperat)" &
                                       " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                                       dtr("codditt"), dtr("og_conto"), dtr("og_progr"), CStr(dtr("og_titolo")), CStr(dtr("og_descont")), CStr(dtr("og_descont2")),
                                       CInt(dtr("og_codruaz")), CStr(dtr("og_email")), CStr(dtr("og_coperat")).Trim)
                            Case DataRowState.Modified
                                ExecOn(conn, "UPDATE organig SET og_titolo = @p3, og_descont = @p4, og_descont2 = @p5, og_codruaz = @p6, og_email = @p7, og_coperat = @p8" &
                                       " WHERE codditt = @p0 AND og_conto = @p1 AND og_progr = @p2",
                                       dtr("codditt"), dtr("og_conto"), dtr("og_progr"), CStr(dtr("og_titolo")), CStr(dtr("og_descont")), CStr(dtr("og_descont2")),
                                       CInt(dtr("og_codruaz")), CStr(dtr("og_email")), CStr(dtr("og_coperat")).Trim)
                        End Select
                        If dtr.RowState = DataRowState.Added OrElse dtr.RowState = DataRowState.Modified Then
                            dtr("xx_codruaz") = If(ScalarOn(conn, "SELECT tb_desruaz FROM tabruaz WHERE tb_codruaz = @p0", CInt(dtr("og_codruaz"))), "")
                        End If
                    Next
                    tr.Commit()
                End Using
            End Using
            dtt.AcceptChanges()
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>Undoes the edits of the row at nPosition among the NOSOCIAL rows that strFilter shows.</summary>
    Public Overridable Function OrgaRipristina(ByVal nPosition As Integer, ByVal strFilter As String) As Boolean
        Try
            If dsOrgaCorr Is Nothing Then Return False
            Dim dv As New DataView(dsOrgaCorr.Tables("NOSOCIAL"), If(strFilter, ""), "", DataViewRowState.CurrentRows)
            If nPosition < 0 OrElse nPosition >= dv.Count Then Return False
            dv(nPosition).Row.RejectChanges()
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes social users of the ticked people: each gets the operator already in og_coperat, or a
    ''' new one named NOME.COGNOME (letters and digits only, upper case, at most 20 characters, a
    ''' number appended when the name is taken). The operator gets social type "I" (internal
    ''' organisation) or "E" (customer/supplier contact) and is written back to og_coperat.
    ''' </summary>
    Public Overridable Function GeneraUtentiSocial(ByVal drNoSocial() As DataRow) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    For Each dtr As DataRow In drNoSocial
                        Dim strTipo As String = If(CInt(dtr("og_conto")) = 0, "I", "E")
                        Dim strOper As String = CStr(dtr("og_coperat")).Trim
                        If strOper <> "" AndAlso ScalarOn(conn, "SELECT opnome FROM operat WHERE opnome = @p0", strOper) IsNot Nothing Then
                            ' An operator of the ERP becomes social; a type it already has is kept.
                            ExecOn(conn, "UPDATE operat SET opsutipo = @p1 WHERE opnome = @p0 AND opsutipo = ''", strOper, strTipo)
                        Else
                            If strOper = "" Then strOper = NomeOperatore(conn, CStr(dtr("og_descont2")), CStr(dtr("og_descont")))
                            If strOper = "" Then Throw New Exception("Indicare il cognome o il nome della persona.")
                            ExecOn(conn, "INSERT INTO operat (opnome, opdescont, opdescont2, opsutipo, opgruppo, opemail) VALUES (@p0, @p1, @p2, @p3, 1, @p4)",
                                   strOper, Left(CStr(dtr("og_descont")), 30), Left(CStr(dtr("og_descont2")), 20), strTipo, CStr(dtr("og_email")))
                        End If
                        ExecOn(conn, "UPDATE organig SET og_coperat = @p3 WHERE codditt = @p0 AND og_conto = @p1 AND og_progr = @p2",
                               CStr(dtr("codditt")), CInt(dtr("og_conto")), CInt(dtr("og_progr")), strOper)
                    Next
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>NOME.COGNOME for a new operator, unique in OPERAT and at most 20 characters.</summary>
    Protected Function NomeOperatore(ByVal conn As NpgsqlConnection, ByVal strNome As String, ByVal strCognome As String) As String
        Dim fPulisci = Function(s As String) New String(s.Where(Function(c) Char.IsLetterOrDigit(c)).ToArray).ToUpper
        Dim strBase As String = String.Join(".", New String() {fPulisci(strNome), fPulisci(strCognome)}.Where(Function(s) s <> ""))
        If strBase = "" Then Return ""
        Dim strNomeOp As String = Left(strBase, 20)
        Dim n As Integer = 1
        While ScalarOn(conn, "SELECT opnome FROM operat WHERE upper(opnome) = @p0", strNomeOp) IsNot Nothing
            n += 1
            strNomeOp = Left(strBase, 20 - n.ToString.Length) & n.ToString
        End While
        Return strNomeOp
    End Function

#End Region

#Region " Social users "

    ''' <summary>The operators with a social type, for the purge (xx_interno = the social type).</summary>
    Public Overridable Function ListaUtentiSocial(ByRef dttUser As DataTable) As Boolean
        Try
            dttUser = Query("UTENTI", "SELECT 'N'::varchar AS xx_sel, opnome AS xx_user, opdescont2 AS xx_nome, opdescont AS xx_cognome, opsutipo AS xx_interno" &
                            " FROM operat WHERE opsutipo <> '' ORDER BY opnome")
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes, for the users of rwUser (column xx_user), only the chosen kinds of social data:
    ''' relations they are part of (with their list memberships and company exclusions), the posts
    ''' they wrote (with everything attached), their comments (with the votes on them) and their
    ''' private messages and participations (conversations left empty go too). All else is kept.
    ''' </summary>
    Public Overridable Function CancellaDatiUtenti(ByVal rwUser() As DataRow, ByVal bRelazioni As Boolean, ByVal bPost As Boolean, ByVal bCommenti As Boolean, ByVal bMessaggi As Boolean) As Boolean
        Try
            Dim aUser As String() = rwUser.Select(Function(r) CStr(r("xx_user")).Trim).Where(Function(s) s <> "").ToArray
            If aUser.Length = 0 Then Return True
            ' The array is one parameter (@p0), not the parameter list.
            Dim aPar As Object() = New Object() {aUser}
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    If bRelazioni Then
                        ExecOn(conn, "DELETE FROM surelaz WHERE sur_opnome1 = ANY(@p0) OR sur_opnome2 = ANY(@p0)", aPar)
                    End If
                    If bPost Then
                        ExecOn(conn, "DELETE FROM supostt WHERE spt_opnome = ANY(@p0)", aPar)
                    End If
                    If bCommenti Then
                        ' The posts that lose comments get a new change stamp, so open cards reload.
                        ExecOn(conn, "UPDATE supostt SET spt_ultagg = greatest(clock_timestamp()::timestamp, spt_ultagg + interval '1 second')" &
                               " WHERE spt_postid IN (SELECT spc_postid FROM supostco WHERE spc_opnome = ANY(@p0))", aPar)
                        ExecOn(conn, "DELETE FROM supostlk l USING supostco c WHERE l.spk_postid = c.spc_postid AND l.spk_riga = c.spc_riga" &
                               " AND l.spk_riga <> 0 AND c.spc_opnome = ANY(@p0)", aPar)
                        ExecOn(conn, "DELETE FROM supostco WHERE spc_opnome = ANY(@p0)", aPar)
                    End If
                    If bMessaggi Then
                        Dim dttMsg As DataTable = QueryOn(conn, "MSG", "SELECT smt_msgid FROM sumsgt WHERE smt_opnome = ANY(@p0)" &
                                                          " UNION SELECT emd_msgid FROM sumsgd WHERE emd_opnome = ANY(@p0)" &
                                                          " UNION SELECT smr_msgid FROM sumsgr WHERE smr_opnome = ANY(@p0)", aPar)
                        Dim aMsg As Integer() = dttMsg.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray
                        ExecOn(conn, "DELETE FROM sumsgr WHERE smr_opnome = ANY(@p0)", aPar)
                        ExecOn(conn, "DELETE FROM sumsgd WHERE emd_opnome = ANY(@p0)", aPar)
                        ExecOn(conn, "DELETE FROM sumsgt t WHERE t.smt_msgid = ANY(@p0) AND (NOT EXISTS (SELECT 1 FROM sumsgr r WHERE r.smr_msgid = t.smt_msgid)" &
                               " OR NOT EXISTS (SELECT 1 FROM sumsgd d WHERE d.emd_msgid = t.smt_msgid))", aMsg)
                    End If
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

#End Region

End Class
