' Stand-in for the ERP host: settings, the application object, call parameters, the entity base and
' the database access that the host gives its add-ons. Not the real host; see README.md.
Imports Npgsql

Namespace SytaVan

    ''' <summary>The host's settings: environment variables, each with a default for this machine.</summary>
    Public Module HostSettings
        Public Function Setting(ByVal strName As String, ByVal strDefault As String) As String
            Dim strValue As String = Environment.GetEnvironmentVariable("SYTAVAN_" & strName)
            If String.IsNullOrEmpty(strValue) Then Return strDefault
            Return strValue
        End Function

        Public ReadOnly Property ConnectionString As String
            Get
                Return Setting("DB", "Host=localhost;Port=5432;Username=sytavan;Password=sytavan;Database=sytavan")
            End Get
        End Property

        ''' <summary>Base folder of the host's directories (images, social files, logs).</summary>
        Public ReadOnly Property BaseDir As String
            Get
                Return Setting("DIR", IO.Path.Combine(IO.Path.GetTempPath(), "sytavan"))
            End Get
        End Property
    End Module

    ''' <summary>Database access of the host: every value goes in as a parameter (@p0, @p1, ...).</summary>
    Public Module HostDb
        Public Function OpenConnection() As NpgsqlConnection
            Dim conn As New NpgsqlConnection(HostSettings.ConnectionString)
            conn.Open()
            Return conn
        End Function

        Public Function NewCommand(ByVal conn As NpgsqlConnection, ByVal strSql As String, ByVal aParams() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(strSql, conn)
            For i As Integer = 0 To aParams.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(aParams(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Public Function Query(ByVal strSql As String, ByVal ParamArray aParams() As Object) As DataTable
            Using conn As NpgsqlConnection = OpenConnection()
                Using cmd As NpgsqlCommand = NewCommand(conn, strSql, aParams)
                    Dim dtt As New DataTable
                    Using da As New NpgsqlDataAdapter(cmd)
                        da.Fill(dtt)
                    End Using
                    Return dtt
                End Using
            End Using
        End Function

        Public Function Execute(ByVal strSql As String, ByVal ParamArray aParams() As Object) As Integer
            Using conn As NpgsqlConnection = OpenConnection()
                Using cmd As NpgsqlCommand = NewCommand(conn, strSql, aParams)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function
    End Module

    Public Class NTSEventArgs
        Inherits EventArgs
        Public TipoEvento As String = ""
        Public Message As String = ""
        Public Sub New()
        End Sub
        Public Sub New(ByVal strTipoEvento As String, ByVal strMessage As String)
            TipoEvento = strTipoEvento
            Message = strMessage
        End Sub
    End Class

    Public Delegate Sub NTSEventHandler(ByVal sender As Object, ByRef e As NTSEventArgs)

    ''' <summary>Base of the add-ons' entities: the event through which they report to their forms.</summary>
    Public Class CLE__BASN
        Public Event RemoteEvent As NTSEventHandler

        Protected Sub ThrowRemoteEvent(ByVal e As NTSEventArgs)
            RaiseEvent RemoteEvent(Me, e)
        End Sub
    End Class

    ''' <summary>Shared controls between children (unused by the add-on).</summary>
    Public Class CLE__EVNT
    End Class

    ''' <summary>The parameters one child hands to another.</summary>
    Public Class CLE__CLDP
        Public strPar1 As String = ""
        Public strPar2 As String = ""
        Public strPar3 As String = ""
        Public strPar4 As String = ""
        Public strPar5 As String = ""
        Public strOpen As String = ""
        Public strParam As String = ""
        Public dPar1 As Double
        Public dPar2 As Double
        Public dPar3 As Double
        Public bPar1 As Boolean
        Public bPar2 As Boolean
        Public bPar3 As Boolean
        Public bPar5 As Boolean
        Public ctlPar1 As Object
        Public ctlPar2 As Object
    End Class

    ''' <summary>The parameters of the document zoom (type, year, series, number).</summary>
    Public Class CLE__PATB
        Public strTipo As String = ""
        Public nAnno As Integer
        Public strAlfpar As String = ""
        Public lNumpar As Integer
        Public nTipologia As Integer
        Public bTipoProposto As Boolean
        Public bVisGriglia As Boolean
        Public strTipoArticolo As String = ""
    End Class

    ''' <summary>The signed-in operator, read from OPERAT.</summary>
    Public Class CLE__USER
        Public Nome As String = ""
        Public SocialUser As String = ""
        Public CodGruppo As Integer
    End Class

    ''' <summary>The host application: company, operator, folders, messages and translation.</summary>
    Public Class CLE__APP
        ''' <summary>Every message the host showed, in order (read by tests and logs).</summary>
        Public Shared Messages As New List(Of String)
        ''' <summary>When set, answers the host's message boxes instead of showing them.</summary>
        Public Shared MsgHook As Func(Of String, MessageBoxButtons, DialogResult)
        ''' <summary>When set, answers InputBoxNew instead of showing it.</summary>
        Public Shared InputHook As Func(Of String, String, String)

        Public Ditta As String = Setting("DITTA", "PROVA")
        Public ServerDir As String = BaseDir
        Public NetDir As String = BaseDir
        Public OfficeDir As String = Setting("OFFICEDIR", Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        Public ChildImageDir As String = IO.Path.Combine(BaseDir, "images")
        Public ErrorLogFile As String = IO.Path.Combine(BaseDir, "errors.log")
        Public InfoError As String = ""
        Public FormatImporti As String = "#,##0.00"
        Public ReadOnly Property User As New CLE__USER

        ''' <summary>Loads the operator named by the OPERATOR setting from OPERAT.</summary>
        Public Sub New()
            User.Nome = Setting("OPERATOR", "admin")
            Dim dtt As DataTable = HostDb.Query("SELECT opsutipo, opgruppo FROM operat WHERE opnome = @p0", User.Nome)
            If dtt.Rows.Count > 0 Then
                User.SocialUser = CStr(If(IsDBNull(dtt.Rows(0)(0)), "", dtt.Rows(0)(0))).Trim
                User.CodGruppo = CInt(If(IsDBNull(dtt.Rows(0)(1)), 0, dtt.Rows(0)(1)))
            End If
            IO.Directory.CreateDirectory(BaseDir)
            PreparaImmagini()
        End Sub

        ''' <summary>The host's images that the add-on loads from ChildImageDir.</summary>
        Private Shared ReadOnly aImmagini() As String = {"mipiace_acceso.png", "mipiace_spento.png", "nonmipiace_acceso.png",
            "nonmipiace_spento.png", "domanda_acceso.png", "domanda_spento.png", "espandi_riduci_utenti.png",
            "espandi_riduci_utenti2.png", "espandi_riduci_allegati.png", "espandi_riduci_allegati2.png", "book_icon.png",
            "add_icon.png", "help.gif", "exit.gif"}

        ''' <summary>
        ''' Writes each image as a blank placeholder. GDI+ takes "\" literally on this machine, so each is also
        ''' written under the name that ChildImageDir & "\name" gives.
        ''' </summary>
        Private Shared ReadOnly lstCartellePronte As New HashSet(Of String)

        Private Sub PreparaImmagini()
            ' Once a process for each folder: every application object of the process shares them.
            SyncLock lstCartellePronte
                If Not lstCartellePronte.Add(ChildImageDir) Then Return
            End SyncLock
            IO.Directory.CreateDirectory(ChildImageDir)
            Using bmp As New Bitmap(16, 16)
                For Each strNome As String In aImmagini
                    For Each strFile As String In {IO.Path.Combine(ChildImageDir, strNome), ChildImageDir & "\" & strNome}
                        Try
                            bmp.Save(strFile, Imaging.ImageFormat.Png)
                        Catch ex As Exception
                            ' Another process is writing the same placeholder.
                        End Try
                    Next
                Next
            End Using
        End Sub

        ''' <summary>The text in the operator's language: here the Italian text, without its |markers|.</summary>
        Public Function Tr(ByVal oSender As Object, ByVal lCode As Long, ByVal strText As String) As String
            Return strText.Replace("|", "")
        End Function

        Public Function ShowMessage(ByVal strMsg As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defButton As MessageBoxDefaultButton) As DialogResult
            Messages.Add(strMsg)
            If MsgHook IsNot Nothing Then Return MsgHook(strMsg, buttons)
            Return MessageBox.Show(strMsg, "SytaVan", buttons, icon, defButton)
        End Function

        Public Sub MsgBoxErr(ByVal strMsg As String)
            ShowMessage(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Sub

        Public Sub MsgBoxInfo(ByVal strMsg As String)
            ShowMessage(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Sub

        Public Function MsgBoxInfoYesNo_DefNo(ByVal strMsg As String) As DialogResult
            Return ShowMessage(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End Function

        Public Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
            Return ShowMessage(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        End Function

        Public Function InputBoxNew(ByVal strPrompt As String, ByVal strDefault As String) As String
            If InputHook IsNot Nothing Then Return InputHook(strPrompt, strDefault)
            Return Microsoft.VisualBasic.Interaction.InputBox(strPrompt, "SytaVan", strDefault)
        End Function
    End Class

End Namespace
