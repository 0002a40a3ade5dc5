''' <summary>
''' Lets the user edit five notification settings (post, file, like, comment, message), each set to
''' S, N or P through its own combo. Init creates and initializes the CLEXXSOCI entity, hooks its
''' remote event and builds the form hidden. Load then fills the combos, fetches the rows into
''' dttNotify through GetPermessiUser and binds them through dcNotify. The form becomes visible on
''' first activation. Confirm writes the table back with SalvaNotifiche and closes only on success.
''' Init must run before Load, because Load relies on oCleSoci and oCallParams.
''' </summary>
Public Class FRMXXNOTI
    Inherits SytaVan.FRM__CHIL

    Public oCleSoci As CLEXXSOCI
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Filled in Load by GetPermessiUser, then handed unchanged to SalvaNotifiche on confirm.
    ''' </summary>
    Public dttNotify As DataTable
    ''' <summary>
    ''' Sits between dttNotify and the combos, so edits reach the table only through this source.
    ''' </summary>
    Public dcNotify As New BindingSource


#Region " Codice generato dalla Progettazione Windows Form "

    ''' <summary>
    ''' Returns False if the entity cannot be created or its Init fails. An empty Ditta falls back
    ''' to the application's current company.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Dim strError As String
        Dim objTmp As Object

        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        strError = ""
        objTmp = Nothing
        ' On failure strError carries the reason shown to the user. On success objTmp holds the
        ' new entity.
        If Not (NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", objTmp, strError)) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCr & strError))
            Return False
        Else
            oCleSoci = objTmp
            ' Decides whether the entity runs remotely and fills the server and port passed to its
            ' Init.
            bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)
            If Not (oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, "Social", bRemoting, strRemoteServer, strRemotePort)) Then
                Return False
            Else
                AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
                oCallParams = Param
                ' richiamo della Initialize generata dalla finestra
                InitializeComponent()
                ' Keeps the designer size as the lower limit. Opacity 0 hides the form until
                ' ActivatedFirst raises it.
                Me.MinimumSize = Me.Size
                Me.Opacity = 0
                Init = True
            End If
        End If
    End Function

#End Region
    Public Overridable Sub InitControls()

        ' Suspends control initialisation while captions are set, and the matching call at the end
        ' resumes it.
        InitControlsBeginEndInit(Me, False)

        Try

            cbSur_notifypost.NTSSetParam(oApp.Tr(Me, 129966003927779837, "Post"))
            cbSur_notifyfile.NTSSetParam(oApp.Tr(Me, 129966003933717565, "File"))
            cbSur_notifylike.NTSSetParam(oApp.Tr(Me, 129966003939342781, "Piace"))
            cbSur_notifycomm.NTSSetParam(oApp.Tr(Me, 129966003944342973, "Commento"))
            cbSur_notifymsg.NTSSetParam(oApp.Tr(Me, 129966003950124445, "Messaggio"))


            ' Lets a script adjust the controls after the default captions are in place.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub
    Public Overridable Sub Bindcontrols()

        Try

            ' Removes earlier bindings, so calling this again does not bind a control twice.
            NTSFormClearDataBinding(Me)

            ' Each combo writes its ValueMember "cod" into the named column, so these columns
            ' receive S, N or P.
            cbSur_notifycomm.NTSDbField = "NOTIFY.sur_notifycomm"
            cbSur_notifyfile.NTSDbField = "NOTIFY.sur_notifyfile"
            cbSur_notifylike.NTSDbField = "NOTIFY.sur_notifylike"
            cbSur_notifypost.NTSDbField = "NOTIFY.sur_notifypost"
            cbSur_notifymsg.NTSDbField = "NOTIFY.sur_notifymsg"

            NTSFormAddDataBinding(dcNotify, Me)


        Catch ex As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub
    ''' <summary>
    ''' Every combo gets a separate DataTable. With one shared source the combos would share a
    ''' currency position and change together.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dttpost As New DataTable
        Dim dttcomm As New DataTable
        Dim dttlike As New DataTable
        Dim dttfile As New DataTable
        Dim dttmsg As New DataTable
        Try
            dttpost.Columns.Add("cod", GetType(String))
            dttpost.Columns.Add("val", GetType(String))

            dttpost.Rows.Add("S", "Si")
            dttpost.Rows.Add("N", "No")
            dttpost.Rows.Add("P", "Predefinito")
            dttpost.AcceptChanges()

            cbSur_notifypost.DataSource = dttpost
            cbSur_notifypost.ValueMember = "cod"
            cbSur_notifypost.DisplayMember = "val"

            dttcomm.Columns.Add("cod", GetType(String))
            dttcomm.Columns.Add("val", GetType(String))

            dttcomm.Rows.Add("S", "Si")
            dttcomm.Rows.Add("N", "No")
            dttcomm.Rows.Add("P", "Predefinito")
            dttcomm.AcceptChanges()

            cbSur_notifycomm.DataSource = dttcomm
            cbSur_notifycomm.ValueMember = "cod"
            cbSur_notifycomm.DisplayMember = "val"

            dttlike.Columns.Add("cod", GetType(String))
            dttlike.Columns.Add("val", GetType(String))

            dttlike.Rows.Add("S", "Si")
            dttlike.Rows.Add("N", "No")
            dttlike.Rows.Add("P", "Predefinito")
            dttlike.AcceptChanges()

            cbSur_notifylike.DataSource = dttlike
            cbSur_notifylike.ValueMember = "cod"
            cbSur_notifylike.DisplayMember = "val"


            dttfile.Columns.Add("cod", GetType(String))
            dttfile.Columns.Add("val", GetType(String))

            dttfile.Rows.Add("S", "Si")
            dttfile.Rows.Add("N", "No")
            dttfile.Rows.Add("P", "Predefinito")
            dttfile.AcceptChanges()

            cbSur_notifyfile.DataSource = dttfile
            cbSur_notifyfile.ValueMember = "cod"
            cbSur_notifyfile.DisplayMember = "val"


            dttmsg.Columns.Add("cod", GetType(String))
            dttmsg.Columns.Add("val", GetType(String))

            dttmsg.Rows.Add("S", "Si")
            dttmsg.Rows.Add("N", "No")
            dttmsg.Rows.Add("P", "Predefinito")
            dttmsg.AcceptChanges()

            cbSur_notifymsg.DataSource = dttmsg
            cbSur_notifymsg.ValueMember = "cod"
            cbSur_notifymsg.DisplayMember = "val"

        Catch ex As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub
    Public Overridable Sub FRMXXNOTI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Combo data sources must exist before Bindcontrols, so that bound values can select a
            ' matching item.
            CaricaCombo()
            InitControls()
            ' Without call parameters there is nothing to load, so the form closes.
            If oCallParams Is Nothing Then
                Me.Close()
                Exit Sub
            End If

            ' dPar1 is converted to an integer. Any False result closes the form instead of
            ' showing empty settings.
            If Not oCleSoci.GetPermessiUser(oCallParams.strPar1, NTSCInt(oCallParams.dPar1), dttNotify) Then
                Me.Close()
                Exit Sub
            End If

            ' Marks the loaded rows unchanged, so later row states reflect only edits made here.
            dttNotify.AcceptChanges()
            dcNotify.DataSource = dttNotify

            Bindcontrols()

            GctlSetRoules()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMXXNOTI_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try
            ' Opacity runs from 0 to 1, and any larger value, such as 100, shows the form fully
            ' opaque.
            Me.Opacity = 100
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Try

            ' Commits the edit still pending on the current row. Without it the last combo change
            ' might not reach dttNotify.
            dcNotify.EndEdit()

            ' If saving fails, the form stays open with the user's edits intact so they can try
            ' again.
            If Not oCleSoci.SalvaNotifiche(NTSCInt(oCallParams.dPar1), dttNotify) Then
                Exit Sub
            End If

            Me.Close()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
