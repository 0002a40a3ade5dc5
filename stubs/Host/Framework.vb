' Stand-in for the ERP host framework: the standard functions (CLN__STD), the menu (CLE__MENU) that opens
' children by name, the base of child forms (FRM__CHIL), the zoom helper and the base of user controls
' (NTSUserControl). Not the real host; see README.md.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection

Namespace SytaVan

    ''' <summary>The host's standard functions, visible without qualification in every add-on file.</summary>
    Public Module CLN__STD

        ''' <summary>The application of the last menu built: GestError shows errors through it when the sender has none.</summary>
        Friend oAppHost As CLE__APP

        ''' <summary>An add-on class (namespace SytaVan, assembly "SytaVan") by name, or Nothing.</summary>
        Friend Function TipoAddOn(ByVal strNome As String) As Type
            Return Assembly.Load("SytaVan").GetType("SytaVan." & strNome, False, True)
        End Function

        ''' <summary>A new instance of the add-on's form strNomeForm (the callers call its Init and ShowDialog).</summary>
        Friend Function NuovaFormAddOn(ByVal strNomeForm As String) As Object
            Dim tipo As Type = TipoAddOn(strNomeForm)
            If tipo Is Nothing Then Throw New TypeLoadException("Form " & strNomeForm & " non presente in SytaVan")
            Return Activator.CreateInstance(tipo)
        End Function

        Public Function NTSCStr(ByVal o As Object) As String
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return Convert.ToString(o)
        End Function

        Public Function NTSCInt(ByVal o As Object) As Integer
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            If TypeOf o Is String AndAlso CStr(o).Trim = "" Then Return 0
            Return CInt(o)
        End Function

        Public Function NTSCDec(ByVal o As Object) As Decimal
            If o Is Nothing OrElse IsDBNull(o) Then Return 0D
            If TypeOf o Is String AndAlso CStr(o).Trim = "" Then Return 0D
            Return CDec(o)
        End Function

        Public Function NTSCDate(ByVal o As Object) As Date
            If o Is Nothing OrElse IsDBNull(o) Then Return #1/1/1900#
            If TypeOf o Is String AndAlso CStr(o).Trim = "" Then Return #1/1/1900#
            Return CDate(o)
        End Function

        ''' <summary>A date written dd/MM/yyyy, whatever the culture.</summary>
        Public Function IntSetDate(ByVal strData As String) As Date
            Return Date.ParseExact(strData, "dd/MM/yyyy", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A value quoted for a DataTable.Select expression: 'text' with inner quotes doubled.</summary>
        Public Function CStrSQL(ByVal o As Object) As String
            Return "'" & NTSCStr(o).Replace("'", "''") & "'"
        End Function

        ''' <summary>Grid layout instead of cards: setting SYTAVAN_BIS (1/S/true), default off.</summary>
        Public Function IsBis() As Boolean
            Dim s As String = Setting("BIS", "0").Trim.ToUpperInvariant
            Return s = "1" OrElse s = "S" OrElse s = "TRUE"
        End Function

        ''' <summary>
        ''' Logs the error (appended to strErrorLogFile) and, when bMostra, shows it through the application's
        ''' MsgBoxErr. Returns the text of the error.
        ''' </summary>
        Private ReadOnly oLogLock As New Object

        Public Function GestError(ByVal ex As Exception, ByVal oSender As Object, Optional ByVal strInfo As String = "", Optional ByVal strInfoError As String = "", Optional ByVal strErrorLogFile As String = "", Optional ByVal bMostra As Boolean = False) As String
            Dim strMsg As String = If(oSender Is Nothing, "", oSender.GetType.Name & ": ") & ex.Message
            If strInfo <> "" Then strMsg &= vbCrLf & strInfo
            If strInfoError <> "" Then strMsg &= vbCrLf & strInfoError
            If strErrorLogFile <> "" Then
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(strErrorLogFile)))
                SyncLock oLogLock
                    IO.File.AppendAllText(strErrorLogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & strMsg & vbCrLf & ex.ToString & vbCrLf)
                End SyncLock
            End If
            ' An aborted loading thread (a tile disposed while it loads) is logged, not shown.
            If bMostra AndAlso Not TypeOf ex Is Threading.ThreadAbortException Then
                Dim oApp As CLE__APP = AppDi(oSender)
                If oApp IsNot Nothing Then oApp.MsgBoxErr(strMsg)
            End If
            Return strMsg
        End Function

        Private Function AppDi(ByVal oSender As Object) As CLE__APP
            If TypeOf oSender Is FRM__CHIL AndAlso DirectCast(oSender, FRM__CHIL).oApp IsNot Nothing Then Return DirectCast(oSender, FRM__CHIL).oApp
            If TypeOf oSender Is NTSUserControl AndAlso DirectCast(oSender, NTSUserControl).oApp IsNot Nothing Then Return DirectCast(oSender, NTSUserControl).oApp
            If TypeOf oSender Is CLE__MENU Then Return DirectCast(oSender, CLE__MENU).App
            Return oAppHost
        End Function

        ''' <summary>
        ''' Creates the entity of business dll strDllBN: BNXXSOCI gives SytaVan.CLEXXSOCI of assembly "SytaVan".
        ''' False, with the reason in strErrore, when it cannot be created.
        ''' </summary>
        Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strDllBN As String, ByVal strDllBE As String, ByRef oOut As Object, ByRef strErrore As String, Optional ByVal bRemoto As Boolean = False, Optional ByVal strServer As String = "", Optional ByVal strPorta As String = "") As Boolean
            Try
                Dim strClasse As String = "CLE" & strDllBN.Substring(2)
                Dim tipo As Type = TipoAddOn(strClasse)
                If tipo Is Nothing Then Throw New TypeLoadException("Classe " & strClasse & " non presente in SytaVan")
                oOut = Activator.CreateInstance(tipo)
                Return True
            Catch ex As Exception
                strErrore = ex.Message
                Return False
            End Try
        End Function
    End Module

    ''' <summary>The host's menu: application, theme, folders, settings, licence, lookups and the children it opens.</summary>
    Partial Public Class CLE__MENU

        Private ReadOnly oApplicazione As CLE__APP
        Public oCleComm As Object
        Public oSocialColorBack As Color = Color.FromArgb(237, 242, 250)
        Public oSocialColorBackAlt As Color = Color.FromArgb(222, 231, 245)
        Public oSocialColorButton As Color = Color.FromArgb(200, 215, 240)
        Public oSocialColorButtonOver As Color = Color.FromArgb(170, 195, 235)
        Public oSocialColorText As Color = Color.FromArgb(30, 45, 80)
        Public oSocialColorTitle As Color = Color.FromArgb(59, 89, 152)

        Public Sub New()
            oApplicazione = New CLE__APP
            oAppHost = oApplicazione
        End Sub

        Public ReadOnly Property App As CLE__APP
            Get
                Return oApplicazione
            End Get
        End Property

        Public ReadOnly Property oApp As CLE__APP
            Get
                Return oApplicazione
            End Get
        End Property

        Private Function Cartella(ByVal strNome As String) As String
            Dim strDir As String = IO.Path.Combine(BaseDir, strNome)
            IO.Directory.CreateDirectory(strDir)
            Return strDir
        End Function

        ''' <summary>Folder of the operators' photos and the articles' images.</summary>
        Public Function getImagesDir() As String
            Return Cartella("immagini")
        End Function

        ''' <summary>Folder of the files attached to posts, with the trailing separator (callers append id\file).</summary>
        Public Function getSocialFilesDir() As String
            Return Cartella("social") & IO.Path.DirectorySeparatorChar
        End Function

        Public ReadOnly Property strSocialFileDirValue As String
            Get
                Return getSocialFilesDir()
            End Get
        End Property

        ''' <summary>The option strChiave: setting SYTAVAN_strChiave, else strDefault.</summary>
        Public Function GetSettingBus(ByVal strSezione As String, ByVal strSub1 As String, ByVal strSub2 As String, ByVal strChiave As String, ByVal strDefault As String, ByVal strX As String, ByVal strDefX As String) As String
            Return Setting(strChiave, strDefault)
        End Function

        ''' <summary>The business dlls run in this process: no remote server.</summary>
        Public Function Remoting(ByVal strDll As String, ByRef strRemoteServer As String, ByRef strRemotePort As String) As Boolean
            strRemoteServer = ""
            strRemotePort = ""
            Return False
        End Function

        ''' <summary>Licensed modules of the company: none in the stand-in, and no setting changes that.</summary>
        Public Function ModuliDittaDitt(ByVal strDitta As String) As Integer
            Return 0
        End Function

        Public Function ModuliExtDittaDitt(ByVal strDitta As String) As Integer
            Return 0
        End Function

        Public Function ModuliSupDittaDitt(ByVal strDitta As String) As Integer
            Return 0
        End Function

        ''' <summary>The article's type (ar_tipo), "" when the article does not exist.</summary>
        Public Function GetTipoArticolo(ByVal strDitta As String, ByVal strCodart As String) As String
            Dim dtt As DataTable = HostDb.Query("SELECT ar_tipo FROM artico WHERE codditt = @p0 AND ar_codart = @p1", strDitta, strCodart)
            If dtt.Rows.Count = 0 Then Return ""
            Return NTSCStr(dtt.Rows(0)(0))
        End Function

        ''' <summary>Reads a whole host table (OPERAT, TABANAZ, TABRUAZ) into dsOut as table strTabella.</summary>
        Public Sub LeggiTabellaSemplice(ByVal strDitta As String, ByVal strTabella As String, ByRef dsOut As DataSet)
            Dim strSql As String
            Select Case strTabella.ToUpperInvariant
                Case "OPERAT" : strSql = "SELECT * FROM operat ORDER BY opnome"
                Case "TABANAZ" : strSql = "SELECT * FROM tabanaz ORDER BY codditt"
                Case "TABRUAZ" : strSql = "SELECT * FROM tabruaz ORDER BY tb_codruaz"
                Case Else : Throw New ArgumentException("Tabella non gestita: " & strTabella)
            End Select
            Dim dtt As DataTable = HostDb.Query(strSql)
            dtt.TableName = strTabella
            If dsOut Is Nothing Then dsOut = New DataSet
            If dsOut.Tables.Contains(strTabella) Then dsOut.Tables.Remove(strTabella)
            dsOut.Tables.Add(dtt)
        End Sub

        ''' <summary>
        ''' Checks that code strCodice exists in table strTabella of company strDitta (strTipo "N": numeric code).
        ''' strDescr receives its description and dttOut its row (table named strTabella; empty when missing).
        ''' </summary>
        Public Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, ByRef strDescr As String, Optional ByRef dttOut As DataTable = Nothing, Optional ByVal strP7 As String = "", Optional ByVal strP8 As String = "", Optional ByVal strP9 As String = "") As Boolean
            Dim strTab As String, strChiave As String, strDes As String
            Select Case strTabella.ToUpperInvariant
                Case "ANAGRA", "ANAGRACF" : strTab = "anagra" : strChiave = "an_conto" : strDes = "an_descr1"
                Case "ARTICO" : strTab = "artico" : strChiave = "ar_codart" : strDes = "ar_descr"
                Case "LEADS" : strTab = "leads" : strChiave = "le_codlead" : strDes = "le_descr1"
                Case "OPPORTUN" : strTab = "opportun" : strChiave = "op_codoppo" : strDes = "op_descr"
                Case "CRACT" : strTab = "cract" : strChiave = "ca_codcrac" : strDes = "ca_descr"
                Case Else : Throw New ArgumentException("Tabella non gestita: " & strTabella)
            End Select
            Dim oCodice As Object = strCodice
            If strTipo = "N" Then
                Dim lCodice As Long
                If Not Long.TryParse(NTSCStr(strCodice).Trim, lCodice) Then lCodice = Long.MinValue
                oCodice = lCodice
            End If
            dttOut = HostDb.Query("SELECT * FROM " & strTab & " WHERE codditt = @p0 AND " & strChiave & " = @p1", strDitta, oCodice)
            dttOut.TableName = strTabella
            If dttOut.Rows.Count = 0 Then
                strDescr = ""
                Return False
            End If
            strDescr = NTSCStr(dttOut.Rows(0)(strDes))
            Return True
        End Function

        ''' <summary>
        ''' Opens child strChild: an add-on form (SytaVan.strChild, created by name, then Init(Menu, Param, Ditta,
        ''' Nothing)) or, for a name the add-on does not have, a plain window showing what the host was asked.
        ''' bModale waits for it to close (and disposes it). Returns the form, Nothing when Init refused it.
        ''' </summary>
        Public Function RunChild(ByVal strProgetto As String, ByVal strChild As String, ByVal strTitolo As String, ByVal strDitta As String, ByVal strVoce As String, ByVal strDll As String, ByVal oParam As Object, ByVal strCommand As String, ByVal bModale As Boolean, ByVal bShow As Boolean) As Form
            Dim frm As Form = Nothing
            Try
                Dim tipo As Type = If(strProgetto = "SytaVan", TipoAddOn(strChild), Nothing)
                If tipo Is Nothing OrElse Not GetType(Form).IsAssignableFrom(tipo) Then
                    frm = New FRM__HOST(strProgetto, strChild, strTitolo, strDitta, strDll, oParam, strCommand)
                Else
                    frm = DirectCast(Activator.CreateInstance(tipo), Form)
                    Dim mInit As MethodInfo = tipo.GetMethods(BindingFlags.Public Or BindingFlags.Instance).First(Function(m) m.Name = "Init" AndAlso m.GetParameters.Length = 4)
                    If Not CBool(mInit.Invoke(frm, New Object() {Me, oParam, strDitta, Nothing})) Then
                        frm.Dispose()
                        Return Nothing
                    End If
                    If strTitolo <> "" Then frm.Text = strTitolo
                End If
                If bModale Then
                    FRM__CHIL.MostraModale(frm)
                    frm.Dispose()
                Else
                    frm.Show()
                End If
                Return frm
            Catch ex As Exception
                If TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing Then ex = ex.InnerException
                If frm IsNot Nothing Then frm.Dispose()
                GestError(ex, Me, strChild, App.InfoError, App.ErrorLogFile, True)
                Return Nothing
            End Try
        End Function
    End Class

    ''' <summary>Implemented by a control that has a standard zoom (F5): its zoom name and the value it edits.</summary>
    Public Interface INTSZoom
        ReadOnly Property NTSNomeZoom As String
        Property NTSValoreZoom As String
    End Interface

    ''' <summary>The zoom of a child form: a pick list of a host table's rows. strIn holds the chosen code.</summary>
    Public Class CLE__ZOOM
        Public strIn As String = ""
        Private ReadOnly oForm As Form

        Public Sub New(ByVal frmPadre As Form)
            oForm = frmPadre
        End Sub

        ''' <summary>
        ''' Shows zoom strZoom on company strDitta; on a choice strIn gets its code (and, for ZOOMDOCUMENTI,
        ''' oParam its year, series and number). Left as it was when the list is closed without a choice.
        ''' </summary>
        Public Sub ZoomStrIn(ByVal strZoom As String, ByVal strDitta As String, ByVal oParam As CLE__PATB)
            If oParam Is Nothing Then oParam = New CLE__PATB
            Dim dtt As DataTable, strChiave As String
            Select Case strZoom.ToUpperInvariant
                Case "ZOOMANAGRAC"
                    dtt = HostDb.Query("SELECT an_conto, an_descr1, an_tipo FROM anagra WHERE codditt = @p0 ORDER BY an_conto", strDitta)
                    strChiave = "an_conto"
                Case "ZOOMARTICO"
                    dtt = HostDb.Query("SELECT ar_codart, ar_descr, ar_tipo FROM artico WHERE codditt = @p0 AND (@p1 = '' OR ar_tipo = @p1) ORDER BY ar_codart", strDitta, oParam.strTipoArticolo)
                    strChiave = "ar_codart"
                Case "ZOOMDOCUMENTI"
                    dtt = HostDb.Query("SELECT tm_tipork, tm_anno, tm_serie, tm_numdoc, tm_conto, tm_totdoc FROM testmag WHERE codditt = @p0 AND (@p1 = '' OR tm_tipork = @p1) AND (@p2 = 0 OR tm_anno = @p2) AND (@p3 = '' OR trim(tm_serie) = @p3) ORDER BY tm_anno, tm_serie, tm_numdoc",
                                       strDitta, oParam.strTipo, oParam.nAnno, oParam.strAlfpar.Trim)
                    strChiave = "tm_numdoc"
                Case "ZOOMLEADS"
                    dtt = HostDb.Query("SELECT le_codlead, le_descr1, le_conto FROM leads WHERE codditt = @p0 ORDER BY le_codlead", strDitta)
                    strChiave = "le_codlead"
                Case "ZOOMCRACT"
                    dtt = HostDb.Query("SELECT ca_codcrac, ca_descr FROM cract WHERE codditt = @p0 ORDER BY ca_codcrac", strDitta)
                    strChiave = "ca_codcrac"
                Case "ZOOMOPPORTUN"
                    dtt = HostDb.Query("SELECT op_codoppo, op_descr, op_codlead FROM opportun WHERE codditt = @p0 ORDER BY op_codoppo", strDitta)
                    strChiave = "op_codoppo"
                Case "ZOOMOPERAT"
                    dtt = HostDb.Query("SELECT opnome, opdescont, opdescont2 FROM operat ORDER BY opnome")
                    strChiave = "opnome"
                Case Else
                    Throw New ArgumentException("Zoom non gestito: " & strZoom)
            End Select
            Using frm As New FRM__ZOOM(strZoom, dtt)
                If oForm IsNot Nothing Then frm.StartPosition = FormStartPosition.CenterParent
                If FRM__CHIL.MostraModale(frm) <> DialogResult.OK OrElse frm.RigaScelta Is Nothing Then Return
                strIn = NTSCStr(frm.RigaScelta(strChiave)).Trim
                If strZoom.ToUpperInvariant = "ZOOMDOCUMENTI" Then
                    oParam.nAnno = NTSCInt(frm.RigaScelta("tm_anno"))
                    oParam.strAlfpar = NTSCStr(frm.RigaScelta("tm_serie"))
                    oParam.lNumpar = NTSCInt(frm.RigaScelta("tm_numdoc"))
                End If
            End Using
        End Sub
    End Class

    ''' <summary>Base of the add-on's child forms.</summary>
    Public Class FRM__CHIL
        Inherits Form

        ''' <summary>Test seam: when set, answers every modal dialog (ShowDialog, zooms, modal children) instead of showing it.</summary>
        Public Shared ModalHook As Func(Of Form, DialogResult)
        ''' <summary>Test seam: when set, answers the file dialogs (it may set their FileName) instead of showing them.</summary>
        Public Shared FileDialogHook As Func(Of FileDialog, DialogResult)
        ''' <summary>Test seam: when set, receives the file (and arguments) to open on the user's machine instead of opening it.</summary>
        Public Shared ProcessHook As Action(Of String, String)

        ''' <summary>Longest document series (tm_serie).</summary>
        Public Const SerieMaxLen As Integer = 3

        Public oMenu As CLE__MENU
        Public oApp As CLE__APP
        Public DittaCorrente As String = ""
        Public bRemoting As Boolean
        Public strRemoteServer As String = ""
        Public strRemotePort As String = ""
        Public GctlTipoDoc As String = ""
        Public NTSLastControlFocussed As Control
        Public dttSmartArt As New DataTable
        Public ReadOnly frmPopup As New StileForm
        Public ReadOnly frmAuto As New StileForm
        Public Event ActivatedFirst As EventHandler

        Private oZoom As CLE__ZOOM
        Private bAttivata As Boolean
        Private bEnterComeTab As Boolean = True

        ''' <summary>Appearance of the form's popup and auto-hide panels.</summary>
        Public Class StileForm
            Public ReadOnly Appearance As New AspettoForm
        End Class

        Public Class AspettoForm
            Public BackColor As Color
            Public GradientMode As Drawing2D.LinearGradientMode
            Public ReadOnly Options As New OpzioniAspetto
        End Class

        Public Class OpzioniAspetto
            Public UseBackColor As Boolean
            Public UseImage As Boolean
        End Class

        Public Sub New()
            KeyPreview = True
        End Sub

        ''' <summary>ShowDialog through ModalHook when a test has set it.</summary>
        Public Shared Function MostraModale(ByVal frm As Form) As DialogResult
            If ModalHook IsNot Nothing Then Return ModalHook(frm)
            Return frm.ShowDialog()
        End Function

        Public Shadows Function ShowDialog() As DialogResult
            Return MostraModale(Me)
        End Function

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            AlPrimoAttivamento()
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            AlPrimoAttivamento()
        End Sub

        Private Sub AlPrimoAttivamento()
            If bAttivata Then Return
            bAttivata = True
            RaiseEvent ActivatedFirst(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Enter moves to the next field in single-line editors, unless NTSDisableEnterComeTab.</summary>
        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            Dim ctl As Control = ControlloAttivo()
            If bEnterComeTab AndAlso keyData = Keys.Enter AndAlso ((TypeOf ctl Is TextBoxBase AndAlso Not DirectCast(ctl, TextBoxBase).Multiline) OrElse TypeOf ctl Is ComboBox) Then
                Return SelectNextControl(ctl, True, True, True, True)
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Public Sub NTSDisableEnterComeTab()
            bEnterComeTab = False
        End Sub

        Public ReadOnly Property NTSScript As Object
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property NTSZOOM As CLE__ZOOM
            Get
                If oZoom Is Nothing Then oZoom = New CLE__ZOOM(Me)
                Return oZoom
            End Get
        End Property

        Public Function Tr(ByVal strTesto As String) As String
            Return oApp.Tr(Me, 0, strTesto)
        End Function

        Public Function Tr(ByVal lCodice As Long, ByVal strTesto As String) As String
            Return oApp.Tr(Me, lCodice, strTesto)
        End Function

        ''' <summary>The entity's messages: "ERR" as an error, any other non-empty message as information.</summary>
        Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
            If e Is Nothing Then Return
            If e.TipoEvento = "ERR" Then
                oApp.MsgBoxErr(e.Message)
            ElseIf e.Message <> "" Then
                oApp.MsgBoxInfo(e.Message)
            End If
        End Sub

        Public Function NTSNewFormModal(ByVal strNomeForm As String) As Object
            Return NuovaFormAddOn(strNomeForm)
        End Function

        ''' <summary>Opens strFile on the user's machine; when that fails, the error names the file.</summary>
        Public Sub NTSProcessStart(ByVal strFile As String, ByVal strArgomenti As String)
            If ProcessHook IsNot Nothing Then ProcessHook(strFile, strArgomenti) : Return
            Try
                Process.Start(New ProcessStartInfo(strFile, strArgomenti) With {.UseShellExecute = True})
            Catch ex As ComponentModel.Win32Exception
                Throw New ComponentModel.Win32Exception(ex.NativeErrorCode, ex.Message & ": " & strFile)
            End Try
        End Sub

        ''' <summary>Runs strProgramma on strDocumento on the user's machine, or opens strDocumento with its own program.</summary>
        Public Sub IS_ExecOnSbc(ByVal strProgramma As String, ByVal strDocumento As String)
            If strProgramma = "" Then
                NTSProcessStart(strDocumento, "")
            Else
                NTSProcessStart(strProgramma, strDocumento)
            End If
        End Sub

        Public Sub IS_ShowFileOnSbc(ByVal strFile As String)
            NTSProcessStart(strFile, "")
        End Sub

        ''' <summary>BeginInit (or EndInit) on every control of ctl that supports it.</summary>
        Public Sub InitControlsBeginEndInit(ByVal ctl As Control, Optional ByVal bEndInit As Boolean = False)
            For Each c As Control In ctl.Controls
                If TypeOf c Is ISupportInitialize Then
                    If bEndInit Then DirectCast(c, ISupportInitialize).EndInit() Else DirectCast(c, ISupportInitialize).BeginInit()
                End If
                InitControlsBeginEndInit(c, bEndInit)
            Next
        End Sub

        ''' <summary>Runs the customer's script for strEvento: the stand-in has no script engine and no scripts.</summary>
        Public Sub NTSScriptExec(ByVal strEvento As String, ByVal oSender As Object, Optional ByVal oParam As Object = Nothing)
        End Sub

        ''' <summary>Applies the field rules configured for the form: none are configured in the stand-in.</summary>
        Public Sub GctlSetRoules()
        End Sub

        ''' <summary>Applies the field defaults configured for the form: none are configured in the stand-in.</summary>
        Public Sub GctlApplicaDefaultValue(Optional ByVal bSoloVuoti As Boolean = False)
        End Sub

        ''' <summary>Checks the configured "must differ" rules: none are configured, so every form passes.</summary>
        Public Function GctlControllaOutNotEqual() As Boolean
            Return True
        End Function

        ''' <summary>Validates the field being edited (Validating, then Validated), so its binding writes the value back.</summary>
        Public Sub ValidaLastControl()
            Dim ctl As Control = ControlloAttivo()
            If ctl Is Nothing Then Return
            If TypeOf ctl Is DataGridView Then DirectCast(ctl, DataGridView).EndEdit()
            Dim eValida As New CancelEventArgs
            GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {eValida})
            If Not eValida.Cancel Then GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
        End Sub

        ''' <summary>The control being edited: the innermost active control.</summary>
        Private Function ControlloAttivo() As Control
            Dim ctl As Control = ActiveControl
            While TypeOf ctl Is ContainerControl AndAlso DirectCast(ctl, ContainerControl).ActiveControl IsNot Nothing
                ctl = DirectCast(ctl, ContainerControl).ActiveControl
            End While
            Return ctl
        End Function

        ''' <summary>The zoom of the focused control (an INTSZoom); a choice goes back into the control.</summary>
        Public Sub NTSCallStandardZoom()
            Dim ctl As Control = ControlloAttivo()
            While ctl IsNot Nothing AndAlso Not TypeOf ctl Is INTSZoom
                ctl = ctl.Parent
            End While
            If ctl Is Nothing OrElse DirectCast(ctl, INTSZoom).NTSNomeZoom = "" Then Return
            Dim oCtlZoom As INTSZoom = DirectCast(ctl, INTSZoom)
            NTSZOOM.strIn = oCtlZoom.NTSValoreZoom
            NTSZOOM.ZoomStrIn(oCtlZoom.NTSNomeZoom, DittaCorrente, New CLE__PATB)
            If NTSZOOM.strIn <> oCtlZoom.NTSValoreZoom Then oCtlZoom.NTSValoreZoom = NTSZOOM.strIn
        End Sub

        ''' <summary>Binds every control below ctlContainer whose NTSDbField is "TABLE.column" to that column of bs.</summary>
        Public Sub NTSFormAddDataBinding(ByVal bs As BindingSource, ByVal ctlContainer As Control)
            For Each c As Control In ctlContainer.Controls
                Dim pCampo As PropertyInfo = c.GetType.GetProperty("NTSDbField", GetType(String))
                Dim strCampo As String = If(pCampo Is Nothing, "", NTSCStr(pCampo.GetValue(c, Nothing)))
                If strCampo.Contains(".") Then
                    Dim strColonna As String = strCampo.Substring(strCampo.IndexOf(".") + 1)
                    Dim strProp As String = "Text"
                    If TypeOf c Is ListControl Then
                        strProp = "SelectedValue"
                    ElseIf TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then
                        strProp = "Checked"
                    End If
                    Dim b As New Binding(strProp, bs, strColonna, True, DataSourceUpdateMode.OnValidation)
                    Dim dtt As DataTable = TryCast(bs.DataSource, DataTable)
                    If strProp = "Text" AndAlso dtt IsNot Nothing AndAlso dtt.Columns.Contains(strColonna) AndAlso dtt.Columns(strColonna).DataType Is GetType(Date) Then b.FormatString = "d"
                    c.DataBindings.Add(b)
                End If
                NTSFormAddDataBinding(bs, c)
            Next
        End Sub

        Public Sub NTSFormClearDataBinding(ByVal ctlContainer As Control)
            For Each c As Control In ctlContainer.Controls
                c.DataBindings.Clear()
                NTSFormClearDataBinding(c)
            Next
        End Sub
    End Class

    ''' <summary>Base of the add-on's user controls (tiles).</summary>
    Public Class NTSUserControl
        Inherits UserControl

        Public oMenu As CLE__MENU
        Public oApp As CLE__APP
        Public strNomeCampo As String = ""

        Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
            oMenu = Menu
            oApp = Menu.oApp
            strNomeCampo = NomeCampo
        End Sub

        ''' <summary>
        ''' The tiles' worker threads Invoke on the tile, also before its window exists: as the host does, the call
        ''' goes to the nearest container that has a window, so no window is ever made on a worker thread.
        ''' </summary>
        Public Shadows Function Invoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As Object
            Dim c As Control = Me
            While c IsNot Nothing AndAlso Not c.IsHandleCreated
                c = c.Parent
            End While
            If c Is Nothing OrElse c Is Me Then Return MyBase.Invoke(method, args)
            Return c.Invoke(method, args)
        End Function

        Public Function NTSNewFormModal(ByVal strNomeForm As String) As Object
            Return NuovaFormAddOn(strNomeForm)
        End Function

        ''' <summary>Strings.Left, which the control's Left property would otherwise hide inside the tiles.</summary>
        Public Overloads ReadOnly Property Left(ByVal strTesto As String, ByVal lLunghezza As Integer) As String
            Get
                Return Strings.Left(strTesto, lLunghezza)
            End Get
        End Property

        Public Overloads Property Left As Integer
            Get
                Return MyBase.Left
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = value
            End Set
        End Property
    End Class

End Namespace
