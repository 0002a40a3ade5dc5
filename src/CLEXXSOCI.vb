Imports Npgsql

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
    Public strConnectionString As String = ""

#Region " Init "

    Public Overridable Function Init(ByVal App As CLE__APP, ByVal oScriptEngine As Object, ByVal oCleLbmenu As Object, Optional ByVal strTabella As String = "", Optional ByVal bRemote As Boolean = False, Optional ByVal strRemServer As String = "", Optional ByVal strRemPort As String = "") As Boolean
        Try
            oApp = App
            oScript = oScriptEngine
            oCleComm = oCleLbmenu
            bRemoting = bRemote
            strRemoteServer = strRemServer
            strRemotePort = strRemPort
            strConnectionString = HostSettings.ConnectionString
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
        Dim conn As New NpgsqlConnection(strConnectionString)
        conn.Open()
        Return conn
    End Function

    Protected Function NewCommand(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal aParams() As Object) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(strSql, conn)
        For i As Integer = 0 To aParams.Length - 1
            cmd.Parameters.AddWithValue("p" & i, If(aParams(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs a query (values as @p0, @p1 ...) into a table named strTable, with "" and 0 for NULL.</summary>
    Protected Function QueryOn(ByVal conn As NpgsqlConnection, ByVal strTable As String, ByVal strSql As String, ByVal ParamArray aParams() As Object) As DataTable
        Dim dtt As New DataTable(strTable)
        Using cmd As NpgsqlCommand = NewCommand(conn, strSql, aParams)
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
        Using cmd As NpgsqlCommand = NewCommand(conn, strSql, aParams)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Protected Function Exec(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
        Using conn As NpgsqlConnection = OpenDb()
            Return ExecOn(conn, strSql, aParams)
        End Using
    End Function

    Protected Function ScalarOn(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal ParamArray aParams() As Object) As Object
        Using cmd As NpgsqlCommand = NewCommand(conn, strSql, aParams)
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

End Class
