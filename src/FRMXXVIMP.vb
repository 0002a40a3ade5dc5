''' <summary>
''' Child form whose Init records the menu, application and call parameters, picks the working
''' company (the passed value, or the application's when empty) and loads the BNXXSOCI entity,
''' attaching its event handler before initialising it on "TABPAGA". Load relies on that state, so
''' Init must run first.
''' </summary>
Public Class FRMXXVIMP
    Inherits FRM__CHIL

    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI

#Region " Init "

    Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        '
        GctlTipoDoc = ""
        Me.InitializeComponent()
        ' Set after InitializeComponent so the designed size becomes the minimum.
        Me.MinimumSize = Me.Size
        '
        Dim StrError As String = ""
        Dim cleSoci As Object = Nothing

        ' On failure the error is shown and Init returns False with oCleSoci left unset.
        If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", cleSoci, StrError) Then
            oApp.MsgBoxErr(Me.Tr(127791222149375000, "ERRORE in fase di creazione Entity:" & vbCrLf & StrError))
            Return False
        Else
            oCleSoci = cleSoci
        End If
        '
        Me.bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)
        '
        AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
        ' The handler is attached beforehand, so events raised during this Init are already
        ' handled.
        If Not oCleSoci.Init(oApp, Me.NTSScript, oMenu.oCleComm, "TABPAGA", Me.bRemoting, strRemoteServer, strRemotePort) Then Return False
        '
        Return True
    End Function
#End Region

    Public Overridable Sub FRMXXVIMP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            '
            Me.cePost.NTSSetParam(oMenu, "", "BNXXVIMP", oCallParams)
            ' Setta il comportamento globale dei controlli NTS nella maschera
            GctlSetRoules()
            'Settaggio dei default
            GctlApplicaDefaultValue(False)
        Catch ex As Exception
            ' Load errors are logged and reported here; the returned text goes unused.
            Dim StrErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

End Class
