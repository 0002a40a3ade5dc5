Imports System.IO
Imports SytaVan

''' <summary>
''' What the tests share: a database reset to the sample rows, the message loop, answers to the host's
''' dialogs, and a record of every message and logged error. Tests run one at a time (-parallel none).
''' </summary>
Public MustInherit Class Prova
    Implements IDisposable

    Protected ReadOnly Messaggi As New List(Of String)
    ''' <summary>What a Yes/No question is answered.</summary>
    Protected Risposta As DialogResult = DialogResult.Yes
    ''' <summary>Per form name: what a test does with a modal dialog before it closes.</summary>
    Protected ReadOnly Modali As New Dictionary(Of String, Func(Of Form, DialogResult))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly lLogIniziale As Long

    Protected Sub New()
        Avvio.Italiano()
        Environment.SetEnvironmentVariable("SYTAVAN_OPERATOR", Nothing)
        Environment.SetEnvironmentVariable("SYTAVAN_BIS", Nothing)
        Reset()
        CLE__APP.MsgHook = Function(m, b)
                               Messaggi.Add(m)
                               Return If(b = MessageBoxButtons.OK, DialogResult.OK, Risposta)
                           End Function
        FRM__CHIL.ModalHook = Function(f As Form)
                                  f.Show() : Pump()
                                  Dim r As DialogResult = DialogResult.Cancel
                                  If Modali.ContainsKey(f.Name) Then r = Modali(f.Name)(f)
                                  Pump(100)
                                  If Not f.IsDisposed Then f.Hide()
                                  Return r
                              End Function
        lLogIniziale = LogLength()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        CLE__APP.MsgHook = Nothing
        FRM__CHIL.ModalHook = Nothing
        FRM__CHIL.FileDialogHook = Nothing
        FRM__CHIL.ProcessHook = Nothing
    End Sub

    Private Shared Function LogLength() As Long
        Dim strLog As String = New CLE__APP().ErrorLogFile
        Return If(File.Exists(strLog), New FileInfo(strLog).Length, 0)
    End Function

    ''' <summary>The errors logged since the test began.</summary>
    Protected Function NuoviErrori() As String
        Dim strLog As String = New CLE__APP().ErrorLogFile
        If Not File.Exists(strLog) Then Return ""
        Dim b() As Byte = File.ReadAllBytes(strLog)
        Return Text.Encoding.UTF8.GetString(b, CInt(lLogIniziale), CInt(b.Length - lLogIniziale))
    End Function

    ''' <summary>No message box and no logged error since the test began.</summary>
    Protected Sub NessunErrore()
        Assert.Equal("", String.Join(" | ", Messaggi))
        Assert.Equal("", NuoviErrori())
    End Sub

    ''' <summary>Empties every table and loads the sample rows again.</summary>
    Public Shared Sub Reset()
        HostDb.Execute("DO $$ DECLARE t text; BEGIN FOR t IN SELECT tablename FROM pg_tables WHERE schemaname = 'public' LOOP EXECUTE 'TRUNCATE ' || t || ' CASCADE'; END LOOP; END $$")
        HostDb.Execute(File.ReadAllText(Percorso("stubs/db/seed.sql")))
    End Sub

    Public Shared Function Percorso(ByVal strRelativo As String) As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, strRelativo))
            d = d.Parent
        End While
        Return Path.Combine(If(d Is Nothing, Environment.GetEnvironmentVariable("SYTAVAN_ROOT"), d.FullName), strRelativo)
    End Function

    ''' <summary>Runs the message loop for ms, then on while a tile is still loading on its thread (15 s at most).</summary>
    Public Shared Sub Pump(Optional ByVal ms As Integer = 400)
        Dim t As Date = Now.AddMilliseconds(ms)
        Dim tMax As Date = Now.AddSeconds(15)
        While Now < t OrElse (Now < tMax AndAlso InCaricamento())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Whether a tile of an open form is still loading on its own thread (its oIstanza).</summary>
    Private Shared Function InCaricamento() As Boolean
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            For Each c As Control In TrovaTutti(Of Control)(f)
                Dim fi As Reflection.FieldInfo = c.GetType.GetField("oIstanza")
                Dim th As Threading.Thread = If(fi Is Nothing, Nothing, TryCast(fi.GetValue(c), Threading.Thread))
                If th IsNot Nothing AndAlso th.IsAlive Then Return True
            Next
        Next
        Return False
    End Function

    Public Shared Function Query(ByVal strSql As String, ByVal ParamArray aParams() As Object) As DataTable
        Return HostDb.Query(strSql, aParams)
    End Function

    ''' <summary>The first control of type T inside c (c included), depth first.</summary>
    Public Shared Function Trova(Of T As Control)(ByVal c As Control) As T
        If TypeOf c Is T Then Return DirectCast(CObj(c), T)
        For Each x As Control In c.Controls
            Dim r As T = Trova(Of T)(x)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>Whether the user reaches c at its centre: c is shown and no other control lies on top of it.</summary>
    Public Shared Function Raggiungibile(ByVal c As Control) As Boolean
        Dim p As Drawing.Point = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        Dim x As Control = c.FindForm
        While x IsNot Nothing AndAlso x IsNot c
            x = x.GetChildAtPoint(x.PointToClient(p), GetChildAtPointSkip.Invisible)
        End While
        Return x Is c
    End Function

    ''' <summary>Clicks a grid's cell with the mouse, as the user does (row nRiga, column strColonna).</summary>
    Public Shared Sub ClicCella(ByVal grid As Control, ByVal nRiga As Integer, ByVal strColonna As String)
        Dim dgv As DataGridView = Trova(Of DataGridView)(grid)
        Dim r As Drawing.Rectangle = dgv.GetCellDisplayRectangle(dgv.Columns(strColonna).Index, nRiga, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each strEvento As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(strEvento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {e})
        Next
        Pump(50)
    End Sub

    ''' <summary>Every control of type T inside c.</summary>
    Public Shared Function TrovaTutti(Of T As Control)(ByVal c As Control) As List(Of T)
        Dim l As New List(Of T)
        If TypeOf c Is T Then l.Add(DirectCast(CObj(c), T))
        For Each x As Control In c.Controls
            l.AddRange(TrovaTutti(Of T)(x))
        Next
        Return l
    End Function

    ''' <summary>Opens a form or a tile from the start, as on the command line, and lets it load.</summary>
    Public Shared Function Apri(ByVal ParamArray args() As String) As Form
        Dim frm As Form = Avvio.Apri(args)
        Pump(800)
        Return frm
    End Function

    ''' <summary>The open form (or host window) whose name or title is strNome.</summary>
    Public Shared Function Aperta(ByVal strNome As String) As Form
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Name.ToUpper = strNome.ToUpper OrElse f.Text.ToUpper.Contains(strNome.ToUpper))
    End Function
End Class
