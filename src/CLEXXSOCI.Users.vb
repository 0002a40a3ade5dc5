Imports Npgsql

' Users, relations, lists, notification settings and private messages of the social entity.
' A relation (SURELAZ) belongs to the operator who made it (sur_opnome1 = oApp.User.Nome) and points
' at a contact (sur_opnome2); lists (TABSULI) are the operator's own and group relations (SURELAZL).
Partial Public Class CLEXXSOCI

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

End Class
