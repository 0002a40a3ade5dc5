Imports Npgsql
Imports System.IO

''' <summary>
''' Posts, comments, votes and attachments of the social entity (tables SUPOSTT, SUPOSTCO, SUPOSTD,
''' SUPOSTLK, SUPOSTAR, SUPOSTAL, SUPOSTN). Every change to a post's content moves spt_ultagg
''' forward: the post card rebuilds comments and attachments only when it changes.
''' </summary>
Partial Public Class CLEXXSOCI

#Region " Posts: common SQL "

    ''' <summary>
    ''' Condition "post t is visible to the operator @p0": the author; a public post (no
    ''' recipients); a recipient through a relation (SUPOSTAR) or through a list (SUPOSTAL).
    ''' </summary>
    Protected Const SQL_POST_VISIBILE As String =
        "(t.spt_opnome = @p0" &
        " OR (NOT EXISTS (SELECT 1 FROM supostar WHERE spar_postid = t.spt_postid) AND NOT EXISTS (SELECT 1 FROM supostal WHERE spa_postid = t.spt_postid))" &
        " OR EXISTS (SELECT 1 FROM supostar JOIN surelaz ON sur_relid = spar_relid WHERE spar_postid = t.spt_postid AND sur_opnome2 = @p0)" &
        " OR EXISTS (SELECT 1 FROM supostal JOIN surelazl ON srl_codsuli = spa_codsuli JOIN surelaz ON sur_relid = srl_relid WHERE spa_postid = t.spt_postid AND sur_opnome2 = @p0))"

    ''' <summary>Voters with their display name (spk_riga 0 = the post, n = comment n).</summary>
    Protected Const SQL_VOTI As String =
        "SELECT k.*, COALESCE(NULLIF(TRIM(o.opdescont || ' ' || o.opdescont2), ''), k.spk_opnome) AS xx_descr" &
        " FROM supostlk k LEFT JOIN operat o ON o.opnome = k.spk_opnome WHERE k.spk_postid = @p0 AND k.spk_riga = @p1 ORDER BY k.spk_opnome"

    ''' <summary>Moves spt_ultagg to now, and always past its previous value (whole seconds).</summary>
    Protected Sub SegnaModificaPost(ByVal conn As NpgsqlConnection, ByVal lPostId As Integer)
        ExecOn(conn, "UPDATE supostt SET spt_ultagg = GREATEST(@p1, spt_ultagg + INTERVAL '1 second') WHERE spt_postid = @p0", lPostId, Adesso())
    End Sub

    Protected Function Adesso() As DateTime
        Dim dt As DateTime = Now
        Return New DateTime(dt.Year, dt.Month, dt.Day, dt.Hour, dt.Minute, dt.Second)
    End Function

    Protected Function Campo(ByVal dtr As DataRow, ByVal strCol As String) As Object
        If Not dtr.Table.Columns.Contains(strCol) OrElse IsDBNull(dtr(strCol)) Then Return Nothing
        Return dtr(strCol)
    End Function

    Protected Function CampoStr(ByVal dtr As DataRow, ByVal strCol As String) As String
        Dim o As Object = Campo(dtr, strCol)
        If o Is Nothing Then Return ""
        Return CStr(o)
    End Function

    Protected Function CampoInt(ByVal dtr As DataRow, ByVal strCol As String) As Integer
        Dim o As Object = Campo(dtr, strCol)
        If o Is Nothing OrElse CStr(o).Trim = "" Then Return 0
        Return CInt(o)
    End Function

    ''' <summary>Inserts one attachment row of post lPostId with number lRiga.</summary>
    Protected Sub InserisciAllegato(ByVal conn As NpgsqlConnection, ByVal lPostId As Integer, ByVal lRiga As Integer, ByVal dtr As DataRow)
        ExecOn(conn, "INSERT INTO supostd (spd_postid, spd_riga, spd_tipo, codditt, spd_path, spd_idfile, spd_codart, spd_conto, spd_tipork, spd_anno, spd_serie, spd_numdoc, spd_vers, spd_int1)" &
               " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)",
               lPostId, lRiga, CampoStr(dtr, "spd_tipo"), CampoStr(dtr, "codditt"), CampoStr(dtr, "spd_path"), CampoStr(dtr, "spd_idfile"),
               CampoStr(dtr, "spd_codart"), CampoInt(dtr, "spd_conto"), CampoStr(dtr, "spd_tipork"), CampoInt(dtr, "spd_anno"),
               CampoStr(dtr, "spd_serie"), CampoInt(dtr, "spd_numdoc"), CampoInt(dtr, "spd_vers"), CampoInt(dtr, "spd_int1"))
    End Sub

    ''' <summary>
    ''' A file row that still carries a full path and no id (the composer in grid layout) is copied
    ''' into the social files folder under a new sub-folder id, as NTSXXFILE does for the cards.
    ''' </summary>
    Protected Sub CopiaInCartellaSocial(ByVal dtr As DataRow)
        Dim strPath As String = CampoStr(dtr, "spd_path")
        If CampoStr(dtr, "spd_tipo") <> "F" OrElse CampoStr(dtr, "spd_idfile") <> "" OrElse strPath.IndexOfAny(New Char() {"\"c, "/"c}) < 0 Then Exit Sub
        Dim strNome As String = strPath.Substring(strPath.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        Dim strId As String = Now.ToString("yyyyMMddHHmmssfff")
        Dim strDir As String = Path.Combine(CartellaFileSocial(), strId)
        Directory.CreateDirectory(strDir)
        File.Copy(PercorsoLocale(strPath), Path.Combine(strDir, strNome))
        File.SetAttributes(Path.Combine(strDir, strNome), FileAttributes.ReadOnly)
        dtr("spd_path") = strNome
        dtr("spd_idfile") = strId
    End Sub

    ''' <summary>The folder of attached files, the same as the host menu's getSocialFilesDir.</summary>
    Protected Function CartellaFileSocial() As String
        Return Path.Combine(HostSettings.BaseDir, "social")
    End Function

    ''' <summary>A path written with "\" (as the tiles build them) in this machine's form.</summary>
    Protected Function PercorsoLocale(ByVal strFile As String) As String
        Return strFile.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
    End Function

    ''' <summary>Deletes the file of an F attachment and its then empty sub-folder; errors are ignored.</summary>
    Protected Sub CancellaFileFisico(ByVal conn As NpgsqlConnection, ByVal strFilesDir As String, ByVal strIdFile As String, ByVal strNome As String)
        Try
            If strIdFile.Trim = "" OrElse strNome.Trim = "" Then Exit Sub
            ' another attachment still points at the same file
            If ScalarOn(conn, "SELECT 1 FROM supostd WHERE spd_tipo = 'F' AND spd_idfile = @p0 AND spd_path = @p1", strIdFile, strNome) IsNot Nothing Then Exit Sub
            Dim strDir As String = Path.Combine(PercorsoLocale(strFilesDir), strIdFile)
            Dim strFile As String = Path.Combine(strDir, strNome)
            If File.Exists(strFile) Then
                File.SetAttributes(strFile, FileAttributes.Normal)
                File.Delete(strFile)
            End If
            If Directory.Exists(strDir) AndAlso Directory.GetFileSystemEntries(strDir).Length = 0 Then Directory.Delete(strDir)
        Catch
        End Try
    End Sub

#End Region

#Region " Posts "

    ''' <summary>
    ''' One post with everything attached: SUPOSTT (the post at row 0), SUPOSTCO (comments by
    ''' spc_riga; reserved ones only for internal users), SUPOSTD, SUPOSTLK (votes on the post),
    ''' SUPOSTAR, SUPOSTAL, USER (the recipients) and SUPOSTN. False when the post does not exist
    ''' or the operator may not see it.
    ''' </summary>
    Public Overridable Function GetNotizieData(ByVal lPostId As Integer, ByRef dsTopic As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "SUPOSTT", "SELECT * FROM supostt t WHERE t.spt_postid = @p1 AND " & SQL_POST_VISIBILE, oApp.User.Nome, lPostId))
                If ds.Tables("SUPOSTT").Rows.Count = 0 Then
                    ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Il post |" & lPostId & "| non esiste o non è visibile.")))
                    Return False
                End If
                ds.Tables.Add(QueryOn(conn, "SUPOSTCO", "SELECT * FROM supostco WHERE spc_postid = @p0 AND (spc_riservato <> 'S' OR @p1 = 'I') ORDER BY spc_riga", lPostId, oApp.User.SocialUser))
                ds.Tables.Add(QueryOn(conn, "SUPOSTD", "SELECT * FROM supostd WHERE spd_postid = @p0 ORDER BY spd_riga", lPostId))
                ds.Tables.Add(QueryOn(conn, "SUPOSTLK", SQL_VOTI, lPostId, 0))
                ds.Tables.Add(QueryOn(conn, "SUPOSTAR", "SELECT * FROM supostar WHERE spar_postid = @p0 ORDER BY spar_relid", lPostId))
                ds.Tables.Add(QueryOn(conn, "SUPOSTAL", "SELECT * FROM supostal WHERE spa_postid = @p0 ORDER BY spa_codsuli", lPostId))
                ds.Tables.Add(QueryOn(conn, "USER", "SELECT sur_opnome2, MIN(sur_relid) AS sur_relid FROM surelaz WHERE sur_relid IN" &
                                      " (SELECT spar_relid FROM supostar WHERE spar_postid = @p0 UNION SELECT srl_relid FROM surelazl JOIN supostal ON spa_codsuli = srl_codsuli WHERE spa_postid = @p0)" &
                                      " GROUP BY sur_opnome2 ORDER BY sur_opnome2", lPostId))
                ds.Tables.Add(QueryOn(conn, "SUPOSTN", "SELECT * FROM supostn WHERE sn_postid = @p0 ORDER BY sn_coperat", lPostId))
            End Using
            dsTopic = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>An empty post for the composer: SUPOSTT with one new row, the other tables empty.</summary>
    Public Overridable Function InizializzaNuovoTopic(ByRef dsTopic As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                For Each strTab As String In New String() {"SUPOSTT", "SUPOSTCO", "SUPOSTD", "SUPOSTLK", "SUPOSTAR", "SUPOSTAL", "SUPOSTN"}
                    ds.Tables.Add(QueryOn(conn, strTab, "SELECT * FROM " & strTab.ToLower & " WHERE FALSE"))
                Next
                ds.Tables.Add(QueryOn(conn, "USER", "SELECT sur_opnome2, sur_relid FROM surelaz WHERE FALSE"))
            End Using
            ds.Tables("SUPOSTLK").Columns.Add("xx_descr", GetType(String)).DefaultValue = ""
            Dim dtr As DataRow = ds.Tables("SUPOSTT").NewRow
            dtr("spt_postid") = 0
            dtr("codditt") = oApp.Ditta
            dtr("spt_opnome") = oApp.User.Nome
            dtr("spt_dtorpost") = Adesso()
            dtr("spt_ultagg") = dtr("spt_dtorpost")
            For Each strCol As String In New String() {"spt_cancomm", "spt_canilike", "spt_canmodi"}
                dtr(strCol) = "S"
            Next
            For Each strCol As String In New String() {"spt_notifypost", "spt_notifyfile", "spt_notifylike", "spt_notifycomm", "spt_notifymsg"}
                dtr(strCol) = "N"
            Next
            ds.Tables("SUPOSTT").Rows.Add(dtr)
            dsTopic = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores a new post with its attachments, recipients and notification choices in one
    ''' transaction (new id = MAX+1), and writes the id back into SUPOSTT row 0. Rows repeated by a
    ''' second press of Pubblica are stored once.
    ''' </summary>
    Public Overridable Function SalvaTopic(ByVal dsTopic As DataSet) As Boolean
        Try
            Dim dtrPost As DataRow = dsTopic.Tables("SUPOSTT").Rows(0)
            If Testo(CampoStr(dtrPost, "spt_testo")) = "" AndAlso dsTopic.Tables("SUPOSTD").Rows.Count = 0 Then
                ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Scrivere il testo del post o allegare qualcosa.")))
                Return False
            End If
            For Each dtr As DataRow In dsTopic.Tables("SUPOSTD").Rows
                If dtr.RowState <> DataRowState.Deleted Then CopiaInCartellaSocial(dtr)
            Next
            Dim dtOra As DateTime = Adesso()
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    Dim lPostId As Integer = CInt(ScalarOn(conn, "SELECT COALESCE(MAX(spt_postid), 0) + 1 FROM supostt"))
                    ExecOn(conn, "INSERT INTO supostt (spt_postid, codditt, spt_opnome, spt_dtorpost, spt_testo, spt_ultagg, spt_cancomm, spt_canilike, spt_canmodi," &
                           " spt_notifypost, spt_notifyfile, spt_notifylike, spt_notifycomm, spt_notifymsg) VALUES (@p0, @p1, @p2, @p3, @p4, @p3, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)",
                           lPostId, oApp.Ditta, oApp.User.Nome, dtOra, CampoStr(dtrPost, "spt_testo"),
                           Flag(dtrPost, "spt_cancomm", "S"), Flag(dtrPost, "spt_canilike", "S"), Flag(dtrPost, "spt_canmodi", "S"),
                           Flag(dtrPost, "spt_notifypost", "N"), Flag(dtrPost, "spt_notifyfile", "N"), Flag(dtrPost, "spt_notifylike", "N"),
                           Flag(dtrPost, "spt_notifycomm", "N"), Flag(dtrPost, "spt_notifymsg", "N"))
                    Dim lstVisti As New List(Of String)
                    Dim lRiga As Integer = 0
                    For Each dtr As DataRow In dsTopic.Tables("SUPOSTD").Rows
                        If dtr.RowState = DataRowState.Deleted OrElse CampoStr(dtr, "spd_tipo") = "" Then Continue For
                        Dim strChiave As String = String.Join("|", (From c As DataColumn In dtr.Table.Columns Where c.ColumnName <> "spd_riga" AndAlso c.ColumnName <> "spd_postid" Select CampoStr(dtr, c.ColumnName)).ToArray)
                        If lstVisti.Contains(strChiave) Then Continue For
                        lstVisti.Add(strChiave)
                        lRiga += 1
                        InserisciAllegato(conn, lPostId, lRiga, dtr)
                    Next
                    For Each dtr As DataRow In dsTopic.Tables("SUPOSTAR").Rows
                        If dtr.RowState <> DataRowState.Deleted AndAlso CampoInt(dtr, "spar_relid") > 0 Then
                            ExecOn(conn, "INSERT INTO supostar (spar_postid, spar_relid) VALUES (@p0, @p1) ON CONFLICT DO NOTHING", lPostId, CampoInt(dtr, "spar_relid"))
                        End If
                    Next
                    For Each dtr As DataRow In dsTopic.Tables("SUPOSTAL").Rows
                        If dtr.RowState <> DataRowState.Deleted AndAlso CampoInt(dtr, "spa_codsuli") > 0 Then
                            ExecOn(conn, "INSERT INTO supostal (spa_postid, spa_codsuli) VALUES (@p0, @p1) ON CONFLICT DO NOTHING", lPostId, CampoInt(dtr, "spa_codsuli"))
                        End If
                    Next
                    If dsTopic.Tables.Contains("SUPOSTN") Then
                        For Each dtr As DataRow In dsTopic.Tables("SUPOSTN").Rows
                            If dtr.RowState = DataRowState.Deleted OrElse CampoStr(dtr, "sn_coperat").Trim = "" Then Continue For
                            ExecOn(conn, "INSERT INTO supostn (sn_postid, sn_coperat, sn_notifycomm, sn_notifylike, sn_notifymod) VALUES (@p0, @p1, @p2, @p3, @p4) ON CONFLICT DO NOTHING",
                                   lPostId, CampoStr(dtr, "sn_coperat").Trim, Flag(dtr, "sn_notifycomm", "P"), Flag(dtr, "sn_notifylike", "P"), Flag(dtr, "sn_notifymod", "P"))
                        Next
                    End If
                    tr.Commit()
                    dtrPost("spt_postid") = lPostId
                    dtrPost("spt_dtorpost") = dtOra
                    dtrPost("spt_ultagg") = dtOra
                End Using
            End Using
            dsTopic.AcceptChanges()
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    Protected Function Flag(ByVal dtr As DataRow, ByVal strCol As String, ByVal strDefault As String) As String
        Dim str As String = CampoStr(dtr, strCol).Trim
        If str = "" Then Return strDefault
        Return str
    End Function

    ''' <summary>Saves the permission and notification flags of a post (SUPOSTT row 0), nothing else.</summary>
    Public Overridable Function AggiornaPost(ByVal dttPost As DataTable) As Boolean
        Try
            Dim dtr As DataRow = dttPost.Rows(0)
            Dim lPostId As Integer = CampoInt(dtr, "spt_postid")
            Using conn As NpgsqlConnection = OpenDb()
                ExecOn(conn, "UPDATE supostt SET spt_cancomm = @p1, spt_canilike = @p2, spt_canmodi = @p3, spt_notifypost = @p4, spt_notifyfile = @p5," &
                       " spt_notifylike = @p6, spt_notifycomm = @p7, spt_notifymsg = @p8 WHERE spt_postid = @p0",
                       lPostId, Flag(dtr, "spt_cancomm", "S"), Flag(dtr, "spt_canilike", "S"), Flag(dtr, "spt_canmodi", "S"),
                       Flag(dtr, "spt_notifypost", "N"), Flag(dtr, "spt_notifyfile", "N"), Flag(dtr, "spt_notifylike", "N"),
                       Flag(dtr, "spt_notifycomm", "N"), Flag(dtr, "spt_notifymsg", "N"))
                SegnaModificaPost(conn, lPostId)
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Attaches a file, web page or ERP record (a detached SUPOSTD row) to a post.</summary>
    Public Overridable Function AggiungiFileAPost(ByVal lPostId As Integer, ByVal dtrFile As DataRow) As Boolean
        Try
            CopiaInCartellaSocial(dtrFile)
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    Dim lRiga As Integer = CInt(ScalarOn(conn, "SELECT COALESCE(MAX(spd_riga), 0) + 1 FROM supostd WHERE spd_postid = @p0", lPostId))
                    InserisciAllegato(conn, lPostId, lRiga, dtrFile)
                    SegnaModificaPost(conn, lPostId)
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Addresses an existing post to one more relation (the post becomes reserved).</summary>
    Public Overridable Function AggiungiUserAPost(ByVal lPostId As Integer, ByVal lRelId As Integer) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                ExecOn(conn, "INSERT INTO supostar (spar_postid, spar_relid) VALUES (@p0, @p1) ON CONFLICT DO NOTHING", lPostId, lRelId)
                SegnaModificaPost(conn, lPostId)
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes a post with its comments, votes, attachments, recipients and notification choices,
    ''' and its attached files under strFilesDir. Only the author or an administrator (group 0).
    ''' </summary>
    Public Overridable Function CancellaPost(ByVal lPostId As Integer, ByVal strFilesDir As String) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Dim strAutore As String = CStr(If(ScalarOn(conn, "SELECT spt_opnome FROM supostt WHERE spt_postid = @p0", lPostId), ""))
                If strAutore <> oApp.User.Nome AndAlso oApp.User.CodGruppo <> 0 Then
                    ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Solo l'autore o un amministratore può cancellare il post.")))
                    Return False
                End If
                Dim dttFile As DataTable = QueryOn(conn, "FILE", "SELECT spd_idfile, spd_path FROM supostd WHERE spd_postid = @p0 AND spd_tipo = 'F'", lPostId)
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    For Each strTab As String In New String() {"supostco:spc", "supostlk:spk", "supostd:spd", "supostar:spar", "supostal:spa", "supostn:sn", "supostt:spt"}
                        ExecOn(conn, "DELETE FROM " & strTab.Split(":"c)(0) & " WHERE " & strTab.Split(":"c)(1) & "_postid = @p0", lPostId)
                    Next
                    tr.Commit()
                End Using
                For Each dtr As DataRow In dttFile.Rows
                    CancellaFileFisico(conn, strFilesDir, CStr(dtr("spd_idfile")), CStr(dtr("spd_path")))
                Next
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Removes one attachment (and its file, for type F) from a post.</summary>
    Public Overridable Function CancellaFile(ByVal lPostId As Integer, ByVal lRiga As Integer, ByVal strFilesDir As String) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Dim dtt As DataTable = QueryOn(conn, "SUPOSTD", "SELECT spd_tipo, spd_idfile, spd_path FROM supostd WHERE spd_postid = @p0 AND spd_riga = @p1", lPostId, lRiga)
                ExecOn(conn, "DELETE FROM supostd WHERE spd_postid = @p0 AND spd_riga = @p1", lPostId, lRiga)
                SegnaModificaPost(conn, lPostId)
                If dtt.Rows.Count > 0 AndAlso CStr(dtt.Rows(0)("spd_tipo")) = "F" Then
                    CancellaFileFisico(conn, strFilesDir, CStr(dtt.Rows(0)("spd_idfile")), CStr(dtt.Rows(0)("spd_path")))
                End If
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The operator's vote on the post (lRiga 0) or on comment lRiga: S favourable, N against,
    ''' F undecided. The same vote again withdraws it; another value replaces it.
    ''' </summary>
    Public Overridable Function LikeIt(ByVal lPostId As Integer, ByVal lRiga As Integer, ByVal strValore As String) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Dim strPrima As String = CStr(If(ScalarOn(conn, "SELECT spk_valore FROM supostlk WHERE spk_postid = @p0 AND spk_riga = @p1 AND spk_opnome = @p2", lPostId, lRiga, oApp.User.Nome), ""))
                If strPrima = strValore Then
                    ExecOn(conn, "DELETE FROM supostlk WHERE spk_postid = @p0 AND spk_riga = @p1 AND spk_opnome = @p2", lPostId, lRiga, oApp.User.Nome)
                Else
                    ExecOn(conn, "INSERT INTO supostlk (spk_postid, spk_riga, spk_opnome, spk_valore) VALUES (@p0, @p1, @p2, @p3)" &
                           " ON CONFLICT (spk_postid, spk_riga, spk_opnome) DO UPDATE SET spk_valore = EXCLUDED.spk_valore", lPostId, lRiga, oApp.User.Nome, strValore)
                End If
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Number of posts visible to the operator that are linked to the record described by the
    ''' SUPOSTD-shaped row dttDati.Rows(0) (its type and the key columns of that type).
    ''' </summary>
    Public Overridable Function GetNumPostVisibiliPerOggetto(ByVal dttDati As DataTable, ByRef lCount As Integer) As Boolean
        Try
            lCount = 0
            If dttDati Is Nothing OrElse dttDati.Rows.Count = 0 Then Return True
            Dim dtr As DataRow = dttDati.Rows(0)
            Dim strTipo As String = CampoStr(dtr, "spd_tipo")
            Dim aChiavi() As String
            Select Case strTipo
                Case "D", "O" : aChiavi = New String() {"codditt", "spd_tipork", "spd_anno", "spd_serie", "spd_numdoc"}
                Case "G" : aChiavi = New String() {"codditt", "spd_anno", "spd_serie", "spd_numdoc", "spd_vers"}
                Case "C" : aChiavi = New String() {"codditt", "spd_conto"}
                Case "A" : aChiavi = New String() {"codditt", "spd_codart"}
                Case "S", "L", "Y", "K" : aChiavi = New String() {"codditt", "spd_int1"}
                Case Else : aChiavi = New String() {"spd_path", "spd_idfile"}
            End Select
            Dim lstPar As New List(Of Object) From {oApp.User.Nome, strTipo}
            Dim strSql As String = "SELECT COUNT(*) FROM supostt t WHERE " & SQL_POST_VISIBILE &
                                   " AND EXISTS (SELECT 1 FROM supostd d WHERE d.spd_postid = t.spt_postid AND d.spd_tipo = @p1"
            For Each strCol As String In aChiavi
                If strCol = "codditt" OrElse strCol = "spd_tipork" OrElse strCol = "spd_serie" OrElse strCol = "spd_codart" OrElse strCol = "spd_path" OrElse strCol = "spd_idfile" Then
                    strSql &= " AND TRIM(d." & strCol & ") = @p" & lstPar.Count
                    lstPar.Add(CampoStr(dtr, strCol).Trim)
                Else
                    strSql &= " AND d." & strCol & " = @p" & lstPar.Count
                    lstPar.Add(CampoInt(dtr, strCol))
                End If
            Next
            lCount = CInt(Scalar(strSql & ")", lstPar.ToArray))
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Social type of an operator: I internal, E external, G guest, "" unknown.</summary>
    Public Overridable Function GetUserTipoSocial(ByVal strUser As String) As String
        Try
            Return CStr(If(Scalar("SELECT opsutipo FROM operat WHERE opnome = @p0", strUser), "")).Trim
        Catch ex As Exception
            Errore(ex)
            Return ""
        End Try
    End Function

    ''' <summary>Plain text of an RTF text (the input itself when it is not RTF).</summary>
    Public Overridable Function TestoDaRTFaSemplice(ByVal strRtf As String, ByRef strTesto As String) As Boolean
        Try
            strTesto = Testo(strRtf)
            Return True
        Catch ex As Exception
            strTesto = strRtf
            Errore(ex)
            Return False
        End Try
    End Function

    Protected Function Testo(ByVal strRtf As String) As String
        If Not strRtf.TrimStart.StartsWith("{\rtf") Then Return strRtf.Trim
        Using rtb As New RichTextBox
            rtb.Rtf = strRtf
            Return rtb.Text.Trim
        End Using
    End Function

#End Region

#Region " Comments "

    ''' <summary>A new comment for the comment editor: SUPOSTCO with one new row.</summary>
    Public Overridable Function InizializzaNuovoCommento(ByRef dsCommento As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            ds.Tables.Add(Query("SUPOSTCO", "SELECT * FROM supostco WHERE FALSE"))
            Dim dtr As DataRow = ds.Tables("SUPOSTCO").NewRow
            dtr("spc_postid") = 0
            dtr("spc_riga") = 0
            dtr("spc_opnome") = oApp.User.Nome
            dtr("spc_dtorcomm") = Adesso()
            dtr("spc_riservato") = "N"
            ds.Tables("SUPOSTCO").Rows.Add(dtr)
            dsCommento = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Stores the comment of SUPOSTCO row 0 as the next row of its post.</summary>
    Public Overridable Function SalvaCommento(ByVal dsCommento As DataSet) As Boolean
        Try
            Dim dtr As DataRow = dsCommento.Tables("SUPOSTCO").Rows(0)
            Dim lPostId As Integer = CampoInt(dtr, "spc_postid")
            If Testo(CampoStr(dtr, "spc_testo")) = "" Then
                ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Scrivere il testo del commento.")))
                Return False
            End If
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    Dim lRiga As Integer = CInt(ScalarOn(conn, "SELECT COALESCE(MAX(spc_riga), 0) + 1 FROM supostco WHERE spc_postid = @p0", lPostId))
                    ExecOn(conn, "INSERT INTO supostco (spc_postid, spc_riga, spc_opnome, spc_dtorcomm, spc_testo, spc_riservato) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                           lPostId, lRiga, oApp.User.Nome, Adesso(), CampoStr(dtr, "spc_testo"), If(CampoStr(dtr, "spc_riservato") = "S", "S", "N"))
                    SegnaModificaPost(conn, lPostId)
                    tr.Commit()
                    dtr("spc_riga") = lRiga
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>One comment (SUPOSTCO row 0) with its votes (SUPOSTLK).</summary>
    Public Overridable Function GetCommento(ByVal lPostId As Integer, ByVal lRiga As Integer, ByRef dsComm As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "SUPOSTCO", "SELECT * FROM supostco WHERE spc_postid = @p0 AND spc_riga = @p1 AND (spc_riservato <> 'S' OR @p2 = 'I')", lPostId, lRiga, oApp.User.SocialUser))
                If ds.Tables("SUPOSTCO").Rows.Count = 0 Then Return False
                ds.Tables.Add(QueryOn(conn, "SUPOSTLK", SQL_VOTI, lPostId, lRiga))
            End Using
            dsComm = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes a comment and its votes. As the comment tile allows: its author, an administrator
    ''' (group 0), or anyone on a post written by an internal user.
    ''' </summary>
    Public Overridable Function CancellaCommento(ByVal lPostId As Integer, ByVal lRiga As Integer) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Dim strAutore As String = CStr(If(ScalarOn(conn, "SELECT spc_opnome FROM supostco WHERE spc_postid = @p0 AND spc_riga = @p1", lPostId, lRiga), ""))
                Dim strTipoPost As String = CStr(If(ScalarOn(conn, "SELECT o.opsutipo FROM supostt t JOIN operat o ON o.opnome = t.spt_opnome WHERE t.spt_postid = @p0", lPostId), "")).Trim
                If strAutore <> oApp.User.Nome AndAlso oApp.User.CodGruppo <> 0 AndAlso strTipoPost <> "I" Then
                    ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Non è possibile cancellare il commento di un altro utente.")))
                    Return False
                End If
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    ExecOn(conn, "DELETE FROM supostlk WHERE spk_postid = @p0 AND spk_riga = @p1", lPostId, lRiga)
                    ExecOn(conn, "DELETE FROM supostco WHERE spc_postid = @p0 AND spc_riga = @p1", lPostId, lRiga)
                    SegnaModificaPost(conn, lPostId)
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

#End Region

#Region " Files "

    ''' <summary>Opens a file with the system's program for its type; errors are reported, not thrown.</summary>
    Public Overridable Function AvviaFile(ByVal strFile As String) As Boolean
        Try
            Dim strLocale As String = PercorsoLocale(strFile)
            If Not File.Exists(strLocale) Then
                ThrowRemoteEvent(New NTSEventArgs("ERR", oApp.Tr(Me, 0, "Il file |" & strFile & "| non esiste.")))
                Return False
            End If
            Process.Start(New ProcessStartInfo(strLocale) With {.UseShellExecute = True})
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Copies a file, overwriting the destination; the copy is left writable.</summary>
    Public Overridable Function CopiaFile(ByVal strOrigine As String, ByVal strDestinazione As String) As Boolean
        Try
            Dim strDest As String = PercorsoLocale(strDestinazione)
            If File.Exists(strDest) Then File.SetAttributes(strDest, FileAttributes.Normal)
            File.Copy(PercorsoLocale(strOrigine), strDest, True)
            File.SetAttributes(strDest, FileAttributes.Normal)
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

#End Region

End Class
