Imports Npgsql
Imports System.IO

''' <summary>
''' The social entity: posts, comments, votes, attachments, users, lists, notifications and messages.
''' Every form and tile creates its own instance through NTSIstanziaDll and calls Init. Members never
''' throw: errors go to the form through RemoteEvent and the member returns False.
''' </summary>
Public Class CLEXXSOCI
    Inherits CLE__BASN

    Public oApp As CLE__APP
    Public oScript As Object
    Public oCleComm As Object
    Public bRemoting As Boolean
    Public strRemoteServer As String = ""
    Public strRemotePort As String = ""

#Region " Init "

    Public Overridable Function Init(ByVal App As CLE__APP, ByVal oScriptEngine As Object, ByVal oCleLbmenu As Object, Optional ByVal strTabella As String = "", Optional ByVal bRemote As Boolean = False, Optional ByVal strRemServer As String = "", Optional ByVal strRemPort As String = "") As Boolean
        Try
            oApp = App
            oScript = oScriptEngine
            oCleComm = oCleLbmenu
            bRemoting = bRemote
            strRemoteServer = strRemServer
            strRemotePort = strRemPort
            Using conn As NpgsqlConnection = OpenDb()
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

#End Region

#Region " Database "

    ''' <summary>Reports an error to the form through RemoteEvent.</summary>
    Protected Sub Errore(ByVal ex As Exception)
        ThrowRemoteEvent(New NTSEventArgs("ERR", ex.Message))
    End Sub

    ''' <summary>Opens a new connection: one per call, so that tiles on worker threads share none.</summary>
    Protected Function OpenDb() As NpgsqlConnection
        Return HostDb.OpenConnection()
    End Function

    ''' <summary>Runs a query (values as @p0, @p1 ...) into a table named strTable, with "" and 0 for NULL.</summary>
    Protected Function QueryOn(ByVal conn As NpgsqlConnection, ByVal strTable As String, ByVal strSql As String, ByVal ParamArray aParams() As Object) As DataTable
        Dim dtt As New DataTable(strTable)
        Using cmd As NpgsqlCommand = HostDb.NewCommand(conn, strSql, aParams)
            Using da As New NpgsqlDataAdapter(cmd)
                da.Fill(dtt)
            End Using
        End Using
        NoNull(dtt)
        Return dtt
    End Function

    Protected Function Query(ByVal strTable As String, ByVal strSql As String, ByVal ParamArray aParams() As Object) As DataTable
        Using conn As NpgsqlConnection = OpenDb()
            Return QueryOn(conn, strTable, strSql, aParams)
        End Using
    End Function

    Protected Function ExecOn(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
        Using cmd As NpgsqlCommand = HostDb.NewCommand(conn, strSql, aParams)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Protected Function Exec(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
        Using conn As NpgsqlConnection = OpenDb()
            Return ExecOn(conn, strSql, aParams)
        End Using
    End Function

    Protected Function ScalarOn(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal ParamArray aParams() As Object) As Object
        Using cmd As NpgsqlCommand = HostDb.NewCommand(conn, strSql, aParams)
            Dim o As Object = cmd.ExecuteScalar()
            If IsDBNull(o) Then Return Nothing
            Return o
        End Using
    End Function

    Protected Function Scalar(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Object
        Using conn As NpgsqlConnection = OpenDb()
            Return ScalarOn(conn, strSql, aParams)
        End Using
    End Function

    ''' <summary>Text columns get "" and numbers 0 in place of NULL; so do new rows.</summary>
    Protected Sub NoNull(ByVal dtt As DataTable)
        For Each dtc As DataColumn In dtt.Columns
            dtc.ReadOnly = False
            dtc.MaxLength = -1
            If dtc.DataType Is GetType(String) Then
                dtc.DefaultValue = ""
            ElseIf dtc.DataType IsNot GetType(DateTime) AndAlso dtc.DataType.IsValueType AndAlso dtc.DataType IsNot GetType(Boolean) Then
                dtc.DefaultValue = Convert.ChangeType(0, dtc.DataType)
            End If
        Next
        For Each dtr As DataRow In dtt.Rows
            For Each dtc As DataColumn In dtt.Columns
                If IsDBNull(dtr(dtc)) AndAlso Not IsDBNull(dtc.DefaultValue) Then dtr(dtc) = dtc.DefaultValue
            Next
        Next
        dtt.AcceptChanges()
    End Sub

#End Region

    ' Posts, comments, votes and attachments of the social entity (tables SUPOSTT, SUPOSTCO, SUPOSTD,
    ' SUPOSTLK, SUPOSTAR, SUPOSTAL, SUPOSTN). Every change to a post's content moves spt_ultagg
    ' forward: the post card rebuilds comments and attachments only when it changes.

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

    ' Users, relations, lists, notification settings and private messages of the social entity.
    ' A relation (SURELAZ) belongs to the operator who made it (sur_opnome1 = oApp.User.Nome) and points
    ' at a contact (sur_opnome2); lists (TABSULI) are the operator's own and group relations (SURELAZL).

#Region " Users and relations "

    ''' <summary>Everything the user card shows: OPERAT, ORGANIG, ANAGRA, TABANAZ, the operator's relation
    ''' with the user (SURELAZ), its excluded companies (SURELAZNODITTA) and its lists (TABSULI).
    ''' False when strUser is not an operator.</summary>
    Public Overridable Function GetUserData(ByVal strUser As String, ByRef dsUser As DataSet) As Boolean
        Try
            strUser = NTSCStr(strUser).Trim
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "OPERAT", "SELECT opnome AS ""opNome"", opdescont AS ""opDescont"", opdescont2 AS ""opDescont2"", opsuimage AS ""opSuImage"", opsutipo AS ""opSuTipo"", opemail AS ""opEmail"" FROM operat WHERE opnome = @p0", strUser))
                If ds.Tables("OPERAT").Rows.Count = 0 Then Return False
                ' The user's place in the org chart: the internal organisation (og_conto 0) first.
                ds.Tables.Add(QueryOn(conn, "ORGANIG", "SELECT * FROM organig WHERE codditt = @p0 AND og_coperat = @p1 ORDER BY og_conto, og_progr LIMIT 1", oApp.Ditta, strUser))
                If ds.Tables("ORGANIG").Rows.Count = 0 Then
                    Dim dtr As DataRow = ds.Tables("ORGANIG").NewRow
                    dtr("codditt") = oApp.Ditta
                    dtr("og_coperat") = strUser
                    ds.Tables("ORGANIG").Rows.Add(dtr)
                End If
                ' An account only for people of a customer or supplier, not of the internal organisation.
                ds.Tables.Add(QueryOn(conn, "ANAGRA", "SELECT an_conto, an_tipo, an_descr1 FROM anagra WHERE codditt = @p0 AND an_conto = @p1 AND an_conto <> 0", oApp.Ditta, ds.Tables("ORGANIG").Rows(0)("og_conto")))
                ds.Tables.Add(QueryOn(conn, "TABANAZ", "SELECT * FROM tabanaz WHERE codditt = @p0", oApp.Ditta))
                If ds.Tables("TABANAZ").Rows.Count = 0 Then ds.Tables("TABANAZ").Rows.Add(oApp.Ditta, oApp.Ditta)
                ds.Tables.Add(QueryOn(conn, "SURELAZ", "SELECT * FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1 AND sur_opnome2 <> sur_opnome1", oApp.User.Nome, strUser))
                ds.Tables.Add(QueryOn(conn, "SURELAZNODITTA", "SELECT n.srn_relid, n.codditt FROM surelnd n JOIN surelaz r ON r.sur_relid = n.srn_relid " &
                                      "WHERE r.sur_opnome1 = @p0 AND r.sur_opnome2 = @p1 ORDER BY n.codditt", oApp.User.Nome, strUser))
                ds.Tables.Add(QueryOn(conn, "TABSULI", "SELECT t.tb_codsuli, t.tb_dessuli FROM tabsuli t JOIN surelazl l ON l.srl_codsuli = t.tb_codsuli " &
                                      "JOIN surelaz r ON r.sur_relid = l.srl_relid WHERE r.sur_opnome1 = @p0 AND r.sur_opnome2 = @p1 ORDER BY t.tb_codsuli", oApp.User.Nome, strUser))
            End Using
            dsUser = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Creates the operator's relation with strUser if missing and, with lLista > 0, puts it in
    ''' that list of the operator.</summary>
    Public Overridable Function AddUser(ByVal lLista As Integer, ByVal strUser As String) As Boolean
        Try
            strUser = NTSCStr(strUser).Trim
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    Dim lRelid As Integer = CreaRelazione(conn, strUser)
                    If lLista > 0 Then
                        If ScalarOn(conn, "SELECT 1 FROM tabsuli WHERE tb_codsuli = @p0 AND tb_opnome = @p1", lLista, oApp.User.Nome) Is Nothing Then
                            Throw New Exception("La lista " & lLista & " non esiste.")
                        End If
                        ExecOn(conn, "INSERT INTO surelazl (srl_codsuli, srl_relid) VALUES (@p0, @p1) ON CONFLICT DO NOTHING", lLista, lRelid)
                    End If
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Takes the relation with strUser out of list lLista; the relation stays.</summary>
    Public Overridable Function CancellaDaLista(ByVal lLista As Integer, ByVal strUser As String) As Boolean
        Try
            Exec("DELETE FROM surelazl WHERE srl_codsuli = @p0 AND srl_relid IN (SELECT sur_relid FROM surelaz WHERE sur_opnome1 = @p1 AND sur_opnome2 = @p2)",
                 lLista, oApp.User.Nome, NTSCStr(strUser).Trim)
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Deletes the operator's relation with strUser, with its list memberships and excluded
    ''' companies (and the posts' recipient rows that named it).</summary>
    Public Overridable Function CancellaUser(ByVal strUser As String) As Boolean
        Try
            Exec("DELETE FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1", oApp.User.Nome, NTSCStr(strUser).Trim)
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Excludes the relation with strUser from company strDitta.</summary>
    Public Overridable Function EscludiDitta(ByVal strUser As String, ByVal strDitta As String) As Boolean
        Try
            If Exec("INSERT INTO surelnd (srn_relid, codditt) SELECT sur_relid, @p2 FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1 ON CONFLICT DO NOTHING",
                    oApp.User.Nome, NTSCStr(strUser).Trim, NTSCStr(strDitta).Trim) = 0 AndAlso
               Scalar("SELECT 1 FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1", oApp.User.Nome, NTSCStr(strUser).Trim) Is Nothing Then
                Throw New Exception("Non esiste una relazione con " & strUser & ".")
            End If
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Includes again the relation with strUser in company strDitta.</summary>
    Public Overridable Function IncludiDitta(ByVal strUser As String, ByVal strDitta As String) As Boolean
        Try
            Exec("DELETE FROM surelnd WHERE codditt = @p2 AND srn_relid IN (SELECT sur_relid FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1)",
                 oApp.User.Nome, NTSCStr(strUser).Trim, NTSCStr(strDitta).Trim)
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>The operator's relation with strUser, created (notifications "P") when missing; its id.
    ''' Runs inside the caller's transaction: the new id is MAX + 1.</summary>
    Protected Function CreaRelazione(ByVal conn As NpgsqlConnection, ByVal strUser As String) As Integer
        If strUser = oApp.User.Nome Then Throw New Exception("Non è possibile creare una relazione con se stessi.")
        If ScalarOn(conn, "SELECT 1 FROM operat WHERE opnome = @p0", strUser) Is Nothing Then Throw New Exception("L'utente " & strUser & " non esiste.")
        Dim o As Object = ScalarOn(conn, "SELECT sur_relid FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1", oApp.User.Nome, strUser)
        If o IsNot Nothing Then Return CInt(o)
        ExecOn(conn, "LOCK TABLE surelaz IN SHARE ROW EXCLUSIVE MODE")
        Return CInt(ScalarOn(conn, "INSERT INTO surelaz (sur_relid, sur_opnome1, sur_opnome2) SELECT COALESCE(MAX(sur_relid), 0) + 1, @p0, @p1 FROM surelaz RETURNING sur_relid", oApp.User.Nome, strUser))
    End Function

#End Region

#Region " Lists "

    ''' <summary>The operator's lists (tb_codsuli, tb_dessuli) by code.</summary>
    Public Overridable Function GetListe(ByRef dttListe As DataTable) As Boolean
        Try
            dttListe = Query("TABSULI", "SELECT tb_codsuli, tb_dessuli FROM tabsuli WHERE tb_opnome = @p0 ORDER BY tb_codsuli", oApp.User.Nome)
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>One list of the operator (TABSULI) and its member relations (SURELAZ); False if it does not exist.</summary>
    Public Overridable Function GetListaData(ByVal lLista As Integer, ByRef dsLista As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "TABSULI", "SELECT tb_codsuli, tb_dessuli, tb_opnome FROM tabsuli WHERE tb_codsuli = @p0 AND tb_opnome = @p1", lLista, oApp.User.Nome))
                If ds.Tables("TABSULI").Rows.Count = 0 Then Return False
                ds.Tables.Add(QueryOn(conn, "SURELAZ", "SELECT r.* FROM surelaz r JOIN surelazl l ON l.srl_relid = r.sur_relid WHERE l.srl_codsuli = @p0 ORDER BY r.sur_opnome2", lLista))
            End Using
            dsLista = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>The "no list" tile: a TABSULI row with code -1 and the operator's relations in no list.</summary>
    Public Overridable Function GetNoListaData(ByRef dsLista As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                ds.Tables.Add(QueryOn(conn, "TABSULI", "SELECT -1 AS tb_codsuli, CAST(@p0 AS varchar) AS tb_dessuli, CAST(@p1 AS varchar) AS tb_opnome", oApp.Tr(Me, 0, "Nessuna lista"), oApp.User.Nome))
                ds.Tables.Add(QueryOn(conn, "SURELAZ", "SELECT r.* FROM surelaz r WHERE r.sur_opnome1 = @p0 AND NOT EXISTS (SELECT 1 FROM surelazl l WHERE l.srl_relid = r.sur_relid) ORDER BY r.sur_opnome2", oApp.User.Nome))
            End Using
            dsLista = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Renames list lLista of the operator; lLista &lt;= 0 creates a new list. The name must not be empty.</summary>
    Public Overridable Function SalvaLista(ByVal lLista As Integer, ByVal strNome As String) As Boolean
        Try
            strNome = NTSCStr(strNome).Trim
            If strNome = "" Then Throw New Exception("Il nome della lista non può essere vuoto.")
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    If lLista > 0 Then
                        If ExecOn(conn, "UPDATE tabsuli SET tb_dessuli = @p0 WHERE tb_codsuli = @p1 AND tb_opnome = @p2", strNome, lLista, oApp.User.Nome) = 0 Then
                            Throw New Exception("La lista " & lLista & " non esiste.")
                        End If
                    Else
                        ExecOn(conn, "LOCK TABLE tabsuli IN SHARE ROW EXCLUSIVE MODE")
                        ExecOn(conn, "INSERT INTO tabsuli (tb_codsuli, tb_dessuli, tb_opnome) SELECT COALESCE(MAX(tb_codsuli), 0) + 1, @p0, @p1 FROM tabsuli", strNome, oApp.User.Nome)
                    End If
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Deletes list lLista of the operator with its memberships (and the posts' recipient rows that named it).</summary>
    Public Overridable Function CancellaLista(ByVal lLista As Integer) As Boolean
        Try
            If Exec("DELETE FROM tabsuli WHERE tb_codsuli = @p0 AND tb_opnome = @p1", lLista, oApp.User.Nome) = 0 Then
                Throw New Exception("La lista " & lLista & " non esiste.")
            End If
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>The members of list lLista as "name1,name2,...," (every name followed by a comma); "" when none.</summary>
    Public Overridable Function GetUserDaLista(ByVal lLista As Integer) As String
        Try
            Dim strUser As String = ""
            For Each dtr As DataRow In Query("USER", "SELECT r.sur_opnome2 FROM surelaz r JOIN surelazl l ON l.srl_relid = r.sur_relid WHERE l.srl_codsuli = @p0 ORDER BY r.sur_opnome2", lLista).Rows
                strUser &= NTSCStr(dtr("sur_opnome2")).Trim & ","
            Next
            Return strUser
        Catch ex As Exception
            Errore(ex)
            Return ""
        End Try
    End Function

#End Region

#Region " E-mail notification defaults of a contact (SURELAZ.sur_notify*) "

    ''' <summary>The five e-mail notification choices (S/N/P) of the operator's relation with strUser, or of
    ''' relation lId when lId > 0, in a one-row table NOTIFY. Without a relation every choice is "P".</summary>
    Public Overridable Function GetPermessiUser(ByVal strUser As String, ByVal lId As Integer, ByRef dttNotify As DataTable) As Boolean
        Try
            strUser = NTSCStr(strUser).Trim
            Dim dtt As DataTable
            Using conn As NpgsqlConnection = OpenDb()
                If lId > 0 Then
                    dtt = QueryOn(conn, "NOTIFY", "SELECT * FROM surelaz WHERE sur_relid = @p0 AND sur_opnome1 = @p1", lId, oApp.User.Nome)
                    If dtt.Rows.Count = 0 Then Throw New Exception("La relazione " & lId & " non esiste.")
                Else
                    If strUser = oApp.User.Nome Then Throw New Exception("Le notifiche si impostano per gli altri utenti, non per se stessi.")
                    If ScalarOn(conn, "SELECT 1 FROM operat WHERE opnome = @p0", strUser) Is Nothing Then Throw New Exception("L'utente " & strUser & " non esiste.")
                    dtt = QueryOn(conn, "NOTIFY", "SELECT * FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1", oApp.User.Nome, strUser)
                    If dtt.Rows.Count = 0 Then dtt.Rows.Add(0, oApp.User.Nome, strUser, "P", "P", "P", "P", "P")
                End If
            End Using
            dtt.AcceptChanges()
            dttNotify = dtt
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Saves the five choices of dttNotify.Rows(0) on relation lId, or (lId = 0) on the operator's
    ''' relation with sur_opnome2. A choice other than "P" for a user without a relation creates it.</summary>
    Public Overridable Function SalvaNotifiche(ByVal lId As Integer, ByVal dttNotify As DataTable) As Boolean
        Try
            Dim dtr As DataRow = dttNotify.Rows(0)
            Dim aCod() As Object = {CodNotifica(dtr("sur_notifypost")), CodNotifica(dtr("sur_notifyfile")), CodNotifica(dtr("sur_notifylike")),
                                    CodNotifica(dtr("sur_notifycomm")), CodNotifica(dtr("sur_notifymsg"))}
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    If lId <= 0 Then
                        Dim o As Object = ScalarOn(conn, "SELECT sur_relid FROM surelaz WHERE sur_opnome1 = @p0 AND sur_opnome2 = @p1", oApp.User.Nome, NTSCStr(dtr("sur_opnome2")).Trim)
                        If o IsNot Nothing Then
                            lId = CInt(o)
                        ElseIf Array.Exists(aCod, Function(c) CStr(c) <> "P") Then
                            lId = CreaRelazione(conn, NTSCStr(dtr("sur_opnome2")).Trim)
                        End If
                    End If
                    If lId > 0 AndAlso ExecOn(conn, "UPDATE surelaz SET sur_notifypost = @p0, sur_notifyfile = @p1, sur_notifylike = @p2, sur_notifycomm = @p3, sur_notifymsg = @p4 " &
                                              "WHERE sur_relid = @p5 AND sur_opnome1 = @p6", aCod(0), aCod(1), aCod(2), aCod(3), aCod(4), lId, oApp.User.Nome) = 0 Then
                        Throw New Exception("La relazione " & lId & " non esiste.")
                    End If
                    tr.Commit()
                End Using
            End Using
            dttNotify.AcceptChanges()
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>A notification choice: "S" send, "N" do not send, "P" default (also for an empty value).</summary>
    Protected Function CodNotifica(ByVal oValore As Object) As String
        Dim strCod As String = NTSCStr(oValore).Trim.ToUpper
        If strCod = "" Then Return "P"
        If strCod <> "S" AndAlso strCod <> "N" AndAlso strCod <> "P" Then Throw New Exception("Valore di notifica non valido: " & strCod)
        Return strCod
    End Function

#End Region

#Region " Notifications of one post (SUPOSTN) "

    ''' <summary>Loads the saved notification rows of post lPostId into dsTopic.Tables("SUPOSTN"), replacing
    ''' its rows and keeping the other tables.</summary>
    Public Overridable Function GetNotificheTopic(ByVal lPostId As Integer, ByRef dsTopic As DataSet) As Boolean
        Try
            Dim dtt As DataTable = Query("SUPOSTN", "SELECT * FROM supostn WHERE sn_postid = @p0 ORDER BY sn_coperat", lPostId)
            If dsTopic Is Nothing Then dsTopic = New DataSet
            If Not dsTopic.Tables.Contains("SUPOSTN") Then
                dsTopic.Tables.Add(dtt)
            Else
                dsTopic.Tables("SUPOSTN").Clear()
                For Each dtr As DataRow In dtt.Rows
                    dsTopic.Tables("SUPOSTN").ImportRow(dtr)
                Next
                dsTopic.Tables("SUPOSTN").AcceptChanges()
            End If
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Adds to dsTopic.Tables("SUPOSTN") a row ("P" for all three) for every user of arUser (names
    ''' trimmed, blanks and repeats skipped) that has none; arUser Nothing means the post's author
    ''' (SUPOSTT.spt_opnome). Existing rows keep their values.</summary>
    Public Overridable Function PreparaDatiConfigNotifichePost(ByVal arUser() As String, ByRef dsTopic As DataSet) As Boolean
        Try
            If dsTopic Is Nothing Then dsTopic = New DataSet
            If Not dsTopic.Tables.Contains("SUPOSTN") Then dsTopic.Tables.Add(Query("SUPOSTN", "SELECT * FROM supostn WHERE FALSE"))
            Dim dtt As DataTable = dsTopic.Tables("SUPOSTN")
            Dim lPostId As Integer = 0
            Dim strAutore As String = ""
            If dsTopic.Tables.Contains("SUPOSTT") AndAlso dsTopic.Tables("SUPOSTT").Rows.Count > 0 Then
                lPostId = NTSCInt(dsTopic.Tables("SUPOSTT").Rows(0)("spt_postid"))
                strAutore = NTSCStr(dsTopic.Tables("SUPOSTT").Rows(0)("spt_opnome"))
            End If
            If arUser Is Nothing Then arUser = New String() {strAutore}
            For Each strUser As String In arUser
                strUser = NTSCStr(strUser).Trim
                If strUser = "" OrElse dtt.Select("sn_coperat = '" & strUser.Replace("'", "''") & "'").Length > 0 Then Continue For
                Dim dtr As DataRow = dtt.NewRow
                dtr("sn_postid") = lPostId
                dtr("sn_coperat") = strUser
                dtr("sn_notifycomm") = "P"
                dtr("sn_notifylike") = "P"
                dtr("sn_notifymod") = "P"
                dtt.Rows.Add(dtr)
            Next
            ' FRMXXNOTP deletes rows while it walks the table and rolls back on Annulla: the rows
            ' prepared here must already be committed.
            dtt.AcceptChanges()
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Saves the notification rows: for every post named in sn_postid (0 = not saved yet, skipped)
    ''' its SUPOSTN rows become exactly the rows of the table.</summary>
    Public Overridable Function SalvaConfigNotifichePost(ByVal dttNotifiche As DataTable) As Boolean
        Try
            If dttNotifiche Is Nothing Then Return True
            Dim dtrRighe() As DataRow = dttNotifiche.Select("sn_postid > 0")
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    For Each lPostId As Integer In dtrRighe.Select(Function(r) NTSCInt(r("sn_postid"))).Distinct
                        ExecOn(conn, "DELETE FROM supostn WHERE sn_postid = @p0", lPostId)
                    Next
                    For Each dtr As DataRow In dtrRighe
                        If NTSCStr(dtr("sn_coperat")).Trim = "" Then Continue For
                        ExecOn(conn, "INSERT INTO supostn (sn_postid, sn_coperat, sn_notifycomm, sn_notifylike, sn_notifymod) VALUES (@p0, @p1, @p2, @p3, @p4) ON CONFLICT DO NOTHING",
                               NTSCInt(dtr("sn_postid")), NTSCStr(dtr("sn_coperat")).Trim, CodNotifica(dtr("sn_notifycomm")), CodNotifica(dtr("sn_notifylike")), CodNotifica(dtr("sn_notifymod")))
                    Next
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

#Region " Private messages "

    ''' <summary>Preview of conversation lMsg: ULTMSG (msg, datamsg of the latest message, 0/1 row) and USER
    ''' (participants: nome, emd_riga; riga 1 is the creator). False if the conversation does not exist.</summary>
    Public Overridable Function GetMessaggio(ByVal lMsg As Integer, ByRef dsMess As DataSet) As Boolean
        Try
            Dim ds As New DataSet
            Using conn As NpgsqlConnection = OpenDb()
                If ScalarOn(conn, "SELECT 1 FROM sumsgt WHERE smt_msgid = @p0", lMsg) Is Nothing Then Return False
                ds.Tables.Add(QueryOn(conn, "ULTMSG", "SELECT smr_testo AS msg, smr_data AS datamsg, smr_opnome AS nome FROM sumsgr WHERE smr_msgid = @p0 ORDER BY smr_data DESC, smr_riga DESC LIMIT 1", lMsg))
                ds.Tables.Add(QueryOn(conn, "USER", "SELECT emd_opnome AS nome, emd_riga FROM sumsgd WHERE emd_msgid = @p0 ORDER BY emd_riga", lMsg))
            End Using
            dsMess = ds
            Return True
        Catch ex As Exception
            Errore(ex)
            Return False
        End Try
    End Function

    ''' <summary>Deletes conversation lMsg for everybody, with its messages and participants. Only the
    ''' administrators (group 0) and its creator (participant row 1) may.</summary>
    Public Overridable Function CancellaMessaggio(ByVal lMsg As Integer) As Boolean
        Try
            Using conn As NpgsqlConnection = OpenDb()
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    If ScalarOn(conn, "SELECT 1 FROM sumsgt WHERE smt_msgid = @p0 FOR UPDATE", lMsg) Is Nothing Then Throw New Exception("Il messaggio " & lMsg & " non esiste.")
                    If oApp.User.CodGruppo <> 0 AndAlso ScalarOn(conn, "SELECT 1 FROM sumsgd WHERE emd_msgid = @p0 AND emd_riga = 1 AND emd_opnome = @p1", lMsg, oApp.User.Nome) Is Nothing Then
                        Throw New Exception("Solo chi ha creato il messaggio o un amministratore può eliminarlo.")
                    End If
                    ExecOn(conn, "DELETE FROM sumsgt WHERE smt_msgid = @p0", lMsg)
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

    ' The entity's look-ups of ERP records (documents, orders, offers, leads, WSS questions) and the
    ' administration of social users (organisation chart, operator generation, purge of social data).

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
    ''' The social operators (og_coperat) of account lConto's people in the current company that the current
    ''' user has a relation with (a recipient is stored as that relation).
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
                        " AND EXISTS (SELECT 1 FROM surelaz r WHERE r.sur_opnome1 = @p4 AND r.sur_opnome2 = og.og_coperat AND r.sur_opnome2 <> r.sur_opnome1)" &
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
                ' The files of the posts that go are removed after the commit, as CancellaPost does.
                Dim dttFile As DataTable = QueryOn(conn, "FILE", "SELECT d.spd_idfile, d.spd_path FROM supostd d JOIN supostt t ON t.spt_postid = d.spd_postid" &
                                                   " WHERE @p1 AND d.spd_tipo = 'F' AND t.spt_opnome = ANY(@p0)", aUser, bPost)
                Using tr As NpgsqlTransaction = conn.BeginTransaction()
                    If bRelazioni Then
                        ExecOn(conn, "DELETE FROM surelaz WHERE sur_opnome1 = ANY(@p0) OR sur_opnome2 = ANY(@p0)", aPar)
                    End If
                    If bPost Then
                        ExecOn(conn, "DELETE FROM supostt WHERE spt_opnome = ANY(@p0)", aPar)
                    End If
                    If bCommenti Then
                        ' The posts that lose comments get a new change stamp, so open cards reload.
                        For Each dtr As DataRow In QueryOn(conn, "POST", "SELECT DISTINCT spc_postid FROM supostco WHERE spc_opnome = ANY(@p0)", aPar).Rows
                            SegnaModificaPost(conn, CInt(dtr("spc_postid")))
                        Next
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
                For Each dtr As DataRow In dttFile.Rows
                    CancellaFileFisico(conn, CartellaFileSocial(), CStr(dtr("spd_idfile")), CStr(dtr("spd_path")))
                Next
            End Using
            Return True
        Catch ex As Exception
            ErroreErp(ex)
            Return False
        End Try
    End Function

#End Region

End Class
