' A child form edits the permission and notification settings of a post, held in a DataTable that
' the caller passes in its call parameters. Init creates and initializes the entity through the
' DLL loader, hooks its remote events, builds the controls and keeps the form invisible. On Load
' the combo lists are filled, captions are set, and the received table is renamed and bound
' through dcPost. On first activation the form is placed, shrunk when the notification columns are
' absent, and then shown. Confirm accepts the edits in that same table object and Cancel rolls
' them back, so the caller reads the result from its own table.
Imports SytaVan.CLN__STD
Partial Public Class FRMXXPERM
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity created in Init; its RemoteEvent is routed to GestisciEventiEntity.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' The caller's table from ctlPar1, renamed SUPOSTT in Load so that the "SUPOSTT.field"
    ''' bindings resolve against it.
    ''' </summary>
    Public dttPost As DataTable
    Public dcPost As New BindingSource()

    ''' <summary>
    ''' Returns False, with no controls built, when the entity DLL cannot be loaded or its Init
    ''' fails. An empty Ditta falls back to the application's current company.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        Dim c As Object
        Dim sErr As String
        Dim p As Object
        Dim oSpt As Object
        Dim cKeySuppProg As String

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        sErr = ""

        ' On failure sErr holds the loader's message, which is shown inside the translated error
        ' box.
        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", c, sErr) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & sErr))
            Return False
        End If
        Me.oCleSoci = c

        ' The remoting flag and the server and port variables filled here are passed straight to
        ' the entity's Init.
        bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

        If Not Me.oCleSoci.Init(oApp, NTSScript, Me.oMenu.oCleComm, "Social", bRemoting, strRemoteServer, strRemotePort) Then
            Return False
        End If

        AddHandler CType(Me.oCleSoci, CLE__BASN).RemoteEvent, AddressOf Me.GestisciEventiEntity

        Me.oCallParams = Param

        InitializeComponent()

        ' Taken after InitializeComponent, so the designer size becomes the minimum;
        ' ActivatedFirst may lower it again.
        MinimumSize = Size
        ' Keeps the form invisible while Load and positioning run; ActivatedFirst restores
        ' opacity.
        Me.Opacity = 0

        Return True

    End Function

    Public Overridable Sub InitControls()
        ' Initialization of the controls is bracketed by begin and end calls on the whole form.
        InitControlsBeginEndInit(Me, False)
        Try
            cbSpt_canmodi.NTSSetParam(oApp.Tr(Me, 129826837378838643, "File"))
            cbSpt_canilike.NTSSetParam(oApp.Tr(Me, 129826837378994858, "Sondaggio"))
            cbSpt_cancomm.NTSSetParam(oApp.Tr(Me, 129826837379151073, "Commento"))
            cbSpt_notifypost.NTSSetParam(oApp.Tr(Me, 129966003927779837, "Post"))
            cbSpt_notifyfile.NTSSetParam(oApp.Tr(Me, 129966003933717565, "File"))
            cbSpt_notifylike.NTSSetParam(oApp.Tr(Me, 129966003939342781, "Piace"))
            cbSpt_notifycomm.NTSSetParam(oApp.Tr(Me, 129966003944342973, "Commento"))
            cbSpt_notifymsg.NTSSetParam(oApp.Tr(Me, 129966003950124445, "Messaggio"))

            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub Bindcontrols()
        Try
            NTSFormClearDataBinding(Me)

            ' These names must match the table name given to dttPost in Load, or the combos stay
            ' unbound.
            cbSpt_canmodi.NTSDbField = "SUPOSTT.spt_canmodi"
            cbSpt_canilike.NTSDbField = "SUPOSTT.spt_canilike"
            cbSpt_cancomm.NTSDbField = "SUPOSTT.spt_cancomm"
            ' The notification columns are optional. They are bound only when the table carries
            ' them, and ActivatedFirst hides frmNotifiche otherwise.
            If dttPost.Columns.Contains("spt_notifypost") Then
                cbSpt_notifypost.NTSDbField = "SUPOSTT.spt_notifypost"
                cbSpt_notifyfile.NTSDbField = "SUPOSTT.spt_notifyfile"
                cbSpt_notifylike.NTSDbField = "SUPOSTT.spt_notifylike"
                cbSpt_notifycomm.NTSDbField = "SUPOSTT.spt_notifycomm"
                cbSpt_notifymsg.NTSDbField = "SUPOSTT.spt_notifymsg"
            End If

            NTSFormAddDataBinding(dcPost, Me)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds cod/val lists: S, N, I, E (plus G) for the permission combos and S/N for the
    ''' notification combos. Codes are what the bound columns store.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dttCanComm As New DataTable
        Dim dttCanILike As New DataTable
        Dim dttCanModi As New DataTable
        Dim dttNotifyPost As New DataTable
        Dim dttNotifyComm As New DataTable
        Dim dttNotifyLike As New DataTable
        Dim dttNotifyFile As New DataTable
        Dim dttNotifyMsg As New DataTable
        Try
            dttCanComm.Columns.Add("cod", GetType(String))
            dttCanComm.Columns.Add("val", GetType(String))
            dttCanComm.Rows.Add(New Object() {"S", "Tutti"})
            dttCanComm.Rows.Add(New Object() {"N", "Nessuno"})
            dttCanComm.Rows.Add(New Object() {"I", "Operatori interni"})
            dttCanComm.Rows.Add(New Object() {"E", "Utenti esterni"})
            ' The guest option is offered only when the company's module flags have this bit set.
            If (oMenu.ModuliSupDittaDitt(DittaCorrente) And 262144) <> 0 Then
                dttCanComm.Rows.Add(New Object() {"G", "Utenti guest"})
            End If
            dttCanComm.AcceptChanges()

            cbSpt_cancomm.DataSource = dttCanComm
            cbSpt_cancomm.ValueMember = "cod"
            cbSpt_cancomm.DisplayMember = "val"

            ' Each combo gets its own copy so that it does not share a list position with the
            ' others through a common data source.
            dttCanILike = dttCanComm.Copy
            cbSpt_canilike.DataSource = dttCanILike
            cbSpt_canilike.ValueMember = "cod"
            cbSpt_canilike.DisplayMember = "val"

            dttCanModi = dttCanComm.Copy
            cbSpt_canmodi.DataSource = dttCanModi
            cbSpt_canmodi.ValueMember = "cod"
            cbSpt_canmodi.DisplayMember = "val"

            dttNotifyPost.Columns.Add("cod", GetType(String))
            dttNotifyPost.Columns.Add("val", GetType(String))
            dttNotifyPost.Rows.Add(New Object() {"S", "Si"})
            dttNotifyPost.Rows.Add(New Object() {"N", "No"})
            dttNotifyPost.AcceptChanges()

            cbSpt_notifypost.DataSource = dttNotifyPost
            cbSpt_notifypost.ValueMember = "cod"
            cbSpt_notifypost.DisplayMember = "val"

            dttNotifyComm = dttNotifyPost.Copy
            cbSpt_notifycomm.DataSource = dttNotifyComm
            cbSpt_notifycomm.ValueMember = "cod"
            cbSpt_notifycomm.DisplayMember = "val"

            dttNotifyLike = dttNotifyPost.Copy
            cbSpt_notifylike.DataSource = dttNotifyLike
            cbSpt_notifylike.ValueMember = "cod"
            cbSpt_notifylike.DisplayMember = "val"

            dttNotifyFile = dttNotifyPost.Copy
            cbSpt_notifyfile.DataSource = dttNotifyFile
            cbSpt_notifyfile.ValueMember = "cod"
            cbSpt_notifyfile.DisplayMember = "val"

            dttNotifyMsg = dttNotifyPost.Copy
            cbSpt_notifymsg.DataSource = dttNotifyMsg
            cbSpt_notifymsg.ValueMember = "cod"
            cbSpt_notifymsg.DisplayMember = "val"
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Combos are filled before binding so that the bound codes find matching items. Missing call
    ''' parameters or a missing ctlPar1 close the form at once.
    ''' </summary>
    Public Overridable Sub FRMXXPERM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CaricaCombo()
            InitControls()

            If oCallParams Is Nothing Then
                Me.Close()
                Return
            End If
            If oCallParams.ctlPar1 Is Nothing Then
                Me.Close()
                Return
            End If

            dttPost = CType(oCallParams.ctlPar1, DataTable)
            dttPost.TableName = "SUPOSTT"
            ' Marks the incoming values as the baseline that Cancel's RejectChanges returns to.
            dttPost.AcceptChanges()
            dcPost.DataSource = dttPost

            Bindcontrols()

            GctlSetRoules()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMXXPERM_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try
            ' dPar2 is the horizontal centre and dPar1 the top. For example, dPar2 = 500 and Width
            ' = 300 place the left edge at 350. When both are -1 the default location is kept.
            If oCallParams.dPar2 <> -1 Or oCallParams.dPar1 <> -1 Then
                Me.Location = New Point(NTSCInt(oCallParams.dPar2 - Me.Width / 2), NTSCInt(oCallParams.dPar1))
            End If

            ' Without notification columns the form and its minimum size shrink by the height of
            ' the hidden notification frame.
            If Not dttPost.Columns.Contains("spt_notifypost") Then
                Me.MinimumSize = New Size(Me.Width, Me.Height - frmNotifiche.Height)
                Me.Height = Me.Height - frmNotifiche.Height
                frmNotifiche.Visible = False
            End If

            Me.Opacity = 100
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Restores every edit made since Load, because Load accepted the incoming values as
            ' the baseline.
            dttPost.RejectChanges()
            Me.Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Try
            ' Commits the edits only in memory; the caller sees them in its own table object, and
            ' nothing is written to a database here.
            dttPost.AcceptChanges()
            Me.Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
