' Collects search filters in a modal dialog and returns them to its caller as a one-row DataTable
' named FILTRI, passed through oCallParams.ctlPar1. Init must run before the form loads: it sets
' the menu, application and company, and creates the CLEXXSOCI entity. The Load handler then fills
' the Allegati combo, configures the editors, builds or adopts the filter table and binds every
' editor to its first row. The value chosen in the combo decides which criteria panel is shown and
' which picker F5 opens. Confirm writes the user and RTF fields and hands the table back, Remove
' hands back Nothing, and Exit leaves ctlPar1 as it was.
Option Strict On
Option Explicit On 

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports System.Math
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__STAT
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports SytaVan.CLE__BASE
Imports SytaVan.CLE__COMM
Imports SytaVan.CLB__ZOOM
Imports SytaVan.CLU__FILE
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__PATB

Partial Public Class FRMXXFILT
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity created in Init, or supplied by InitEntity. It is also passed on to the offer and
    ''' order pickers opened with F5.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Shared with the caller. ctlPar1 carries an existing filter table in on load and carries the
    ''' result out on Confirm or Remove.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Single-row table that every editor binds to. It is built in Load unless the caller passes
    ''' one in, in which case this field refers to the caller's own table and edits land there
    ''' directly.
    ''' </summary>
    Public dttFiltri As DataTable = New DataTable
    Public dcFiltri As BindingSource = New BindingSource


    ''' <summary>
    ''' Must be called before the form is shown, because Load reads oCallParams and uses oMenu. It
    ''' returns False, leaving the form unusable, when the entity DLL cannot be instantiated or the
    ''' entity's own Init fails.
    ''' </summary>
    Public Shadows Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An explicit company code overrides the application's current company, so the filter can
        ' run against a company other than the logged-in one.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        ' InitializeComponent runs here, so the designer controls exist only after Init has run.
        Me.InitializeComponent()

        ' The designed size becomes the lower bound, so the user can enlarge the dialog but never
        ' shrink it below its layout.
        Me.MinimumSize = Me.Size

        Dim strError As String = ""
        Dim oObj As Object = Nothing
        ' Creates the entity by name from the server and net directories. On failure, strError
        ' carries the reason into the translated message box.
        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oObj, strError) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 127791222149375000, "ERRORE in fase di creazione Entity:" & vbCrLf & "|" & strError & "|"))
            Return False
        End If
        oCleSoci = CType(oObj, CLEXXSOCI)

        ' Asks the menu whether BNXXSOCI runs remotely, and fills the server and port that are
        ' then passed to the entity's Init.
        bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

        ' The handler is attached before the entity's Init, so any RemoteEvent raised during that
        ' Init already reaches GestisciEventiEntity.
        AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

        If oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, , bRemoting, strRemoteServer, strRemotePort) = False Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Alternative to the entity-creating part of Init: it adopts an existing CLEXXSOCI and
    ''' subscribes to its RemoteEvent. Exceptions go to the standard error logger.
    ''' </summary>
    Public Overridable Sub InitEntity(ByVal cleSoci As CLEXXSOCI)
        Try
            oCleSoci = cleSoci
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each editor its caption, length and range, wrapped in InitControlsBeginEndInit so the
    ''' settings apply as one batch. The script hook runs last, so a custom script can override any
    ''' of these settings.
    ''' </summary>
    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)

        Try
            edXx_codart.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129969465784385875, "Codice articolo"), 1, True)
            edXx_clie.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129969465784698457, "Cliente\Fornitore"), 4)
            edXx_nomefile.NTSSetParam(oMenu, oApp.Tr(Me, 129969465784854748, "Nome file"), 0)
            ' Numeric editors get a default of "0" plus bounds: version 0–9999, number
            ' 0–999999999, year 1900–2099.
            edXx_vers.NTSSetParam(oMenu, oApp.Tr(Me, 129969465785011039, "Versione"), "0", 4, 0, 9999)
            edXx_num.NTSSetParam(oMenu, oApp.Tr(Me, 129969465785167330, "Numero"), "0", 9, 0, 999999999)
            edXx_anno.NTSSetParam(oMenu, oApp.Tr(Me, 129969465785323621, "Anno"), "0", 4, 1900, 2099)
            edXx_serie.NTSSetParam(oMenu, oApp.Tr(Me, 129969465785948785, "Serie"), SerieMaxLen)
            edXx_testo.NTSSetParam(oMenu, oApp.Tr(Me, 129969465786105076, "Testo da cercare"), 0, True)
            edXx_datada.NTSSetParam(oMenu, oApp.Tr(Me, 129969465786261367, "Da data"), False)
            cbXx_allegati.NTSSetParam(oApp.Tr(Me, 129969465786573949, "Allegati"))
            edXx_dataa.NTSSetParam(oMenu, oApp.Tr(Me, 129969465789543478, "A data"), False)

            edXx_num.NTSForzaVisZoom = True

            NTSScriptExec("InitControls", Me)
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub


    ''' <summary>
    ''' Fills the Allegati combo with display text in "val" and code in "cod". It must run before
    ''' InitControls and before binding, so the combo has its items when its value is bound to
    ''' xx_allegati.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dtt1 As DataTable = New DataTable

        Try
            dtt1.Columns.Add("val")
            dtt1.Columns.Add("cod")

            ' "Indifferente" and the three group headers below all use code "0". Picking a header
            ' therefore behaves like "Indifferente" in the SelectedValueChanged handler: every
            ' criteria panel is hidden.
            dtt1.Rows.Add("Indifferente", "0")

            ' Document, order and other entry types appear only when the user's SocialUser flag is
            ' "I". Any other user sees just Indifferente, File and Sito web.
            If oApp.User.SocialUser = "I" Then
                dtt1.Rows.Add("-- Documenti --", "0")
                dtt1.Rows.Add("Fatture Imm. emesse", "A")
                dtt1.Rows.Add("D.D.T. emessi", "B")
                dtt1.Rows.Add("Corrispettivi emessi", "C")
                dtt1.Rows.Add("Fatture Diff. emesse", "D")
                dtt1.Rows.Add("Note di Addebito emesse", "E")
                dtt1.Rows.Add("Ric.Fiscale Emessa", "F")
                dtt1.Rows.Add("Riemissione Ric.Fiscali", "I")
                dtt1.Rows.Add("Note Accr. ricevute", "J")
                dtt1.Rows.Add("Fatture Diff. ricevute", "K")
                dtt1.Rows.Add("Fatture Imm. ricevute", "L")
                dtt1.Rows.Add("D.D.T. ricevuti", "M")
                dtt1.Rows.Add("Note Accr. emesse", "N")
                dtt1.Rows.Add("Fatt.Ric.Fisc.Differita", "P")
                dtt1.Rows.Add("Fatt.Ric.Fisc. Emessa", "S")
                dtt1.Rows.Add("Carico da produz.", "T")
                dtt1.Rows.Add("Bolle di mov. interna", "Z")

                dtt1.Rows.Add("-- Ordini --", "0")
                dtt1.Rows.Add("Impegno di commessa", "#")
                dtt1.Rows.Add("Ord.for.aperto", "$")
                dtt1.Rows.Add("Ordine di produzione", "H")
                dtt1.Rows.Add("Ordine fornitore", "O")
                dtt1.Rows.Add("Preventivo", "Q")
                dtt1.Rows.Add("Impegno cliente", "R")
                dtt1.Rows.Add("Imp.cli.aperto", "V")
                dtt1.Rows.Add("Impegno Trasferimento", "X")
                dtt1.Rows.Add("Impegno di produzione", "Y")

                dtt1.Rows.Add("-- Altro --", "0")
                dtt1.Rows.Add("Cliente\Fornitore", "3")
                dtt1.Rows.Add("Articolo", "4")
                dtt1.Rows.Add("Offerta", "!")
            End If

            dtt1.Rows.Add("File", "1")
            dtt1.Rows.Add("Sito web", "2")

            ' Marks the rows as unchanged so the combo source carries no pending additions.
            dtt1.AcceptChanges()

            cbXx_allegati.DataSource = dtt1
            cbXx_allegati.ValueMember = "cod"
            cbXx_allegati.DisplayMember = "val"
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Maps each editor to a column of the FILTRI table, then attaches the binding source. The
    ''' "FILTRI." prefix relies on the table name set in Load. xx_creato, xx_commentato and xx_rtf
    ''' are not bound; Confirm writes them directly.
    ''' </summary>
    Public Overridable Sub Bindcontrols()

        Try
            ' Existing bindings are cleared first, so calling this again does not stack duplicate
            ' bindings.
            NTSFormClearDataBinding(Me)

            edXx_codart.NTSDbField = "FILTRI.xx_codart"
            edXx_clie.NTSDbField = "FILTRI.xx_clie"
            edXx_vers.NTSDbField = "FILTRI.xx_vers"
            edXx_num.NTSDbField = "FILTRI.xx_num"
            edXx_anno.NTSDbField = "FILTRI.xx_anno"
            edXx_serie.NTSDbField = "FILTRI.xx_serie"
            edXx_nomefile.NTSDbField = "FILTRI.xx_nomefile"
            edXx_testo.NTSDbField = "FILTRI.xx_testo"
            edXx_datada.NTSDbField = "FILTRI.xx_datada"
            cbXx_allegati.NTSDbField = "FILTRI.xx_allegati"
            edXx_dataa.NTSDbField = "FILTRI.xx_dataa"

            NTSFormAddDataBinding(dcFiltri, Me)

        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Runs in a fixed order: combo data, editor setup, filter table, user chips, binding source,
    ''' control bindings, and finally GctlSetRoules once everything is bound.
    ''' </summary>
    Public Overridable Sub FRMXXFILT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            CaricaCombo()

            InitControls()

            ' No incoming table means a fresh filter. The schema is built here with defaults
            ' chosen so that an empty filter matches everything: dates 1/1/1900 to 12/31/2099,
            ' Allegati "0", series a single space, numbers 0.
            If oCallParams.ctlPar1 Is Nothing Then
                dttFiltri.Columns.Add("xx_codart", GetType(String))
                dttFiltri.Columns.Add("xx_creato", GetType(String))
                dttFiltri.Columns.Add("xx_commentato", GetType(String))
                dttFiltri.Columns.Add("xx_clie", GetType(Integer))
                dttFiltri.Columns.Add("xx_vers", GetType(Integer))
                dttFiltri.Columns.Add("xx_num", GetType(Integer))
                dttFiltri.Columns.Add("xx_anno", GetType(Integer))
                dttFiltri.Columns.Add("xx_serie", GetType(String))
                dttFiltri.Columns.Add("xx_nomefile", GetType(String))
                dttFiltri.Columns.Add("xx_testo", GetType(String))
                dttFiltri.Columns.Add("xx_rtf", GetType(String))
                dttFiltri.Columns.Add("xx_datada", GetType(Date))
                dttFiltri.Columns.Add("xx_allegati", GetType(String))
                dttFiltri.Columns.Add("xx_dataa", GetType(Date))
                dttFiltri.Columns("xx_anno").DefaultValue = Now.Year
                dttFiltri.Columns("xx_datada").DefaultValue = #1/1/1900#
                dttFiltri.Columns("xx_dataa").DefaultValue = #12/31/2099#
                dttFiltri.Columns("xx_allegati").DefaultValue = "0"
                dttFiltri.Columns("xx_clie").DefaultValue = 0
                dttFiltri.Columns("xx_vers").DefaultValue = 0
                dttFiltri.Columns("xx_num").DefaultValue = 0
                ' This assignment replaces the Now.Year default set a few lines above, so a new
                ' row starts with year 0.
                dttFiltri.Columns("xx_anno").DefaultValue = 0
                dttFiltri.Columns("xx_serie").DefaultValue = " "
                ' Adds the one and only row. Every other method reads and writes Rows(0).
                dttFiltri.Rows.Add()
                dttFiltri.TableName = "FILTRI"
            Else
                ' Reuses the caller's table from a previous confirm. Year 0 is raised to 1900, the
                ' lowest value the year editor accepts; for example, a stored 0 is shown as 1900.
                dttFiltri = CType(oCallParams.ctlPar1, DataTable)
                If NTSCInt(dttFiltri.Rows(0).Item("xx_anno")) = 0 Then
                    dttFiltri.Rows(0).Item("xx_anno") = 1900
                End If
            End If

            ' Accepting changes makes the starting row unchanged, so later edits are the only
            ' pending changes on it.
            dttFiltri.AcceptChanges()

            ' A previously saved creator or commenter name is restored as a user chip, which also
            ' reveals its delete button.
            If NTSCStr(dttFiltri.Rows(0).Item("xx_creato")).Trim <> "" Then
                CreaUtente(NTSCStr(dttFiltri.Rows(0).Item("xx_creato")), ceCreato)
            End If

            If NTSCStr(dttFiltri.Rows(0).Item("xx_commentato")).Trim <> "" Then
                CreaUtente(NTSCStr(dttFiltri.Rows(0).Item("xx_commentato")), ceCommentato)
            End If

            dcFiltri.DataSource = dttFiltri

            Bindcontrols()
            GctlSetRoules()


        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' F5 without Alt, Ctrl or Shift opens a lookup. On the document fields the lookup depends on
    ''' the Allegati type; on any other field it falls back to the standard zoom. The Finally block
    ''' disposes whichever picker form was created, even when the user cancels.
    ''' </summary>
    Public Overridable Sub FRMXXFILT_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim frm As FRMXXSEOF = Nothing
        Dim frm1 As FRMXXSEOR = Nothing
        Dim CldP As CLE__CLDP = New CLE__CLDP
        Dim PatB As CLE__PATB = New CLE__PATB

        Try
            If e.KeyCode = Windows.Forms.Keys.F5 And (Not e.Alt) And (Not e.Control) And (Not e.Shift) Then
                If edXx_anno.Focused Or edXx_serie.Focused Or edXx_num.Focused Or edXx_vers.Focused Or edXx_num.Focused Then
                    ' Each branch opens a different picker and copies its result into the document
                    ' fields through NTSTextDB, so the bound row is updated as well.
                    Select Case cbXx_allegati.SelectedValue
                        Case "!" 'Offerta
                            frm = CType(Me.NTSNewFormModal("FRMXXSEOF"), FRMXXSEOF)
                            CldP = New CLE__CLDP()
                            frm.Init(oMenu, CldP, DittaCorrente)

                            frm.InitEntity(oCleSoci)
                            frm.ShowDialog()
                            ' bPar1 stays False when the offer picker is cancelled, and the fields
                            ' are then left untouched. On success, strPar5, strPar2, strPar3 and
                            ' strPar4 carry year, series, number and version.
                            If CldP.bPar1 = False Then Exit Sub
                            edXx_anno.NTSTextDB = CldP.strPar5
                            edXx_serie.NTSTextDB = CldP.strPar2
                            edXx_num.NTSTextDB = CldP.strPar3
                            edXx_vers.NTSTextDB = CldP.strPar4
                        Case "A", "B", "C", "D", "E", "F", "I", "J", "K", "L", "M", "N", "P", "S", "T", "U", "Z"
                            ' Document lookup through the ZOOMDOCUMENTI zoom, seeded with type,
                            ' series and year. For example, year text "0" becomes the current
                            ' year, while "1900" is passed on unchanged.
                            PatB.nTipologia = 1

                            PatB.strTipo = cbXx_allegati.SelectedValue

                            PatB.strAlfpar = edXx_serie.Text
                            PatB.nAnno = NTSCInt(IIf(edXx_anno.Text = "0", Now.Year, edXx_anno.Text))
                            ' strIn is cleared first, so an empty value after the zoom means
                            ' nothing was chosen. The chosen number then comes back in
                            ' PatB.lNumpar.
                            NTSZOOM.strIn = ""
                            NTSZOOM.ZoomStrIn("ZOOMDOCUMENTI", DittaCorrente, PatB)
                            If NTSZOOM.strIn = "" Then Exit Sub

                            edXx_anno.NTSTextDB = NTSCStr(IIf(edXx_anno.Text = "0", Now.Year, edXx_anno.Text))
                            edXx_serie.NTSTextDB = PatB.strAlfpar
                            edXx_num.NTSTextDB = PatB.lNumpar.ToString

                        ' Order lookup: the type, series and year go in through strPar1–3. On
                        ' success, bPar1 is True, strPar2 holds the series and strPar4 the number.
                        Case "#", "$", "H", "O", "Q", "R", "V", "X", "Y"
                            frm1 = CType(Me.NTSNewFormModal("FRMXXSEOR"), FRMXXSEOR)
                            CldP = New CLE__CLDP
                            CldP.strPar1 = cbXx_allegati.SelectedValue.ToString
                            CldP.strPar2 = edXx_serie.Text
                            CldP.strPar3 = NTSCStr(IIf(edXx_anno.Text = "0", Now.Year, edXx_anno.Text))
                            frm1.Init(oMenu, CldP, DittaCorrente)

                            frm1.InitEntity(oCleSoci)
                            frm1.ShowDialog()
                            If CldP.bPar1 = False Then Exit Sub

                            edXx_anno.NTSTextDB = NTSCStr(IIf(edXx_anno.Text = "0", Now.Year, edXx_anno.Text))
                            edXx_serie.NTSTextDB = CldP.strPar2
                            edXx_num.NTSTextDB = CldP.strPar4

                    End Select
                Else
                    NTSCallStandardZoom()
                End If
                ' Marks the key as consumed once a lookup has completed, or once the standard zoom
                ' has been opened.
                e.Handled = True
            End If
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        Finally
            If frm IsNot Nothing Then
                frm.Dispose()
            End If
            frm = Nothing
            If frm1 IsNot Nothing Then
                frm1.Dispose()
            End If
            frm1 = Nothing
        End Try
    End Sub



    ''' <summary>
    ''' Custom drawing for header rows, identified by a leading "-" as in "-- Documenti --". They
    ''' are painted bold on the normal background, and e.Handled stops the default drawing. Every
    ''' other row is drawn normally.
    ''' </summary>
    Public Overridable Sub cbAllegati_DrawItem(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.ListBoxDrawItemEventArgs) Handles cbXx_allegati.DrawItem
        Try
            If e.Item.ToString.Substring(0, 1) <> "-" Then Exit Sub
            e.Appearance.DrawBackground(e.Cache, e.Bounds)
            e.Graphics.DrawString( _
            e.Item.ToString(), _
            New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold), _
            System.Drawing.Brushes.Black, e.Bounds)
            e.Handled = True
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cbAllegati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbXx_allegati.SelectedValueChanged

        Try
            ' Switches between three panels: document fields for document and order codes,
            ' article/account fields for "3" and "4", and file/site text for "1" and "2". Changing
            ' the type resets year, series, number and version to the same empty-filter values the
            ' new table uses.
            Select Case cbXx_allegati.SelectedValue
                Case "A", "B", "C", "D", "E", "F", "I", "J", "K", "L", "M", "N", "P", "S", "T", "U", "Z"
                    pnDocu.Visible = True
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = False
                    lbVersione.Visible = False
                    edXx_vers.Visible = False
                    edXx_anno.Text = "1900"
                    edXx_serie.Text = " "
                    edXx_num.Text = "0"
                    edXx_vers.Text = "0"
                Case "#", "$", "H", "O", "Q", "R", "V", "X", "Y"
                    pnDocu.Visible = True
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = False
                    lbVersione.Visible = False
                    edXx_vers.Visible = False
                    edXx_anno.Text = "1900"
                    edXx_serie.Text = " "
                    edXx_num.Text = "0"
                    edXx_vers.Text = "0"
                Case "!"
                    pnDocu.Visible = True
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = False
                    ' Only offers ("!") show the version editor. All other document types hide it
                    ' and reset it to "0".
                    lbVersione.Visible = True
                    edXx_vers.Visible = True
                    edXx_anno.Text = "1900"
                    edXx_serie.Text = " "
                    edXx_num.Text = "0"
                    edXx_vers.Text = "0"
                ' "Indifferente" and every header row hide all panels. The previous values stay in
                ' the row, since nothing is reset here.
                Case "0"
                    pnDocu.Visible = False
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = False
                Case "1"
                    pnDocu.Visible = False
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = True
                    lbText.Text = oApp.Tr(Me, 129969460234095307, "Nome del file")

                Case "2"
                    pnDocu.Visible = False
                    pnArtClie.Visible = False
                    pnFiltriAllegato.Visible = True
                    lbText.Text = oApp.Tr(Me, 129969465405536491, "Sito web")
                Case "3"
                    pnDocu.Visible = False
                    pnArtClie.Visible = True
                    pnFiltriAllegato.Visible = False
                    edXx_clie.Visible = True
                    edXx_codart.Visible = False
                    lbClieArt.Text = oApp.Tr(Me, 129969492401178605, "Cliente\Fornitore")
                    ' The shared description label is refreshed for the now-visible editor by
                    ' calling its validation handler directly.
                    edClie_ValidatedAndChanged(Me, Nothing)
                Case "4"
                    pnDocu.Visible = False
                    pnArtClie.Visible = True
                    pnFiltriAllegato.Visible = False
                    edXx_clie.Visible = False
                    edXx_codart.Visible = True
                    lbClieArt.Text = oApp.Tr(Me, 129969492409772685, "Articolo")
                    edCodart_ValidatedAndChanged(Me, Nothing)
            End Select
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' An empty article code clears the description label. Otherwise the code is looked up in
    ''' ARTICO for the current company; an unknown code triggers an error and blanks the field.
    ''' </summary>
    Public Overridable Sub edCodart_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edXx_codart.ValidatedAndChanged

        Try
            If edXx_codart.Text.Trim = "" Then
                lbDesArtClie.Text = ""
                Exit Sub
            End If

            ' lbDesArtClie.Text is passed as the description argument of the lookup.
            If oMenu.ValCodiceDb(edXx_codart.Text, DittaCorrente, "ARTICO", "S", lbDesArtClie.Text) = False Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129969492302893581, "Articolo inesistente"))
                edXx_codart.Text = ""
            End If

        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Account 0 means no filter and clears the label. A code not found in ANAGRA, or one whose
    ''' an_tipo is "S", is rejected and reset to 0.
    ''' </summary>
    Public Overridable Sub edClie_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edXx_clie.ValidatedAndChanged

        Dim dtt As DataTable = New DataTable
        Try
            If NTSCInt(edXx_clie.Text) = 0 Then
                lbDesArtClie.Text = ""
                Exit Sub
            End If

            If oMenu.ValCodiceDb(edXx_clie.Text, DittaCorrente, "ANAGRA", "N", lbDesArtClie.Text, dtt) = False Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129969492332269709, "Conto non valido"))
                edXx_clie.Text = "0"
            Else
                ' dtt is filled by the ValCodiceDb call above, so Rows(0) exists only on that
                ' success path.
                If (NTSCStr(dtt.Rows(0).Item("an_tipo")) = "S") Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129969492323206861, "Il conto non può essere un sottoconto"))
                    edXx_clie.Text = "0"
                    lbDesArtClie.Text = ""
                End If
            End If

        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Closes without touching ctlPar1, so the caller sees whatever the parameter held when the
    ''' form opened.
    ''' </summary>
    Public Overridable Sub cmdEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing in ctlPar1, so the caller receives no filter table at all.
    ''' </summary>
    Public Overridable Sub cmdRimuovi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRimuovi.Click
        Try
            oCallParams.ctlPar1 = Nothing
            Me.Close()
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Completes the row before returning it. Creator and commenter are taken only while their
    ''' chips are visible, otherwise they become empty. The search text is also stored as an RTF
    ''' fragment.
    ''' </summary>
    Public Overridable Sub cmdConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
        Dim RtfEdit As NTSRichTextBox
        Dim strText As String

        Try
            ' The delete buttons hide the chips, and this Visible test is what turns that hiding
            ' into a removed filter.
            If ceCreato.Visible = True Then
                dttFiltri.Rows(0)("xx_creato") = ceCreato.strUser
            Else
                dttFiltri.Rows(0)("xx_creato") = ""
            End If

            If ceCommentato.Visible = True Then
                dttFiltri.Rows(0)("xx_commentato") = ceCommentato.strUser
            Else
                dttFiltri.Rows(0)("xx_commentato") = ""
            End If

            If NTSCStr(dttFiltri.Rows(0).Item("xx_testo")).Trim = "" Then
                dttFiltri.Rows(0)("xx_rtf") = ""
            Else
                ' A throwaway rich text box converts the plain search text to RTF. Everything up
                ' to and including the first "fs17" font-size word is cut off, and so is the final
                ' character, which in the trimmed RTF string is the closing brace. What remains is
                ' the body text in RTF form.
                RtfEdit = New NTSRichTextBox

                RtfEdit.Text = NTSCStr(dttFiltri.Rows(0).Item("xx_testo"))
                RtfEdit.SelectAll()

                strText = RtfEdit.SelectedRtf.Trim
                strText = strText.Substring(strText.IndexOf("fs17") + "fs17".Length)
                strText = strText.Remove(strText.Length - 1)
                dttFiltri.Rows(0)("xx_rtf") = strText

            End If

            ' The same table instance the editors are bound to is handed back, so bound edits are
            ' already in it.
            oCallParams.ctlPar1 = dttFiltri
            Me.Close()
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdSelezionaCreato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelezionaCreato.Click
        Try
            CercaUtente(ceCreato)
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdCommenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCommenti.Click
        Try
            CercaUtente(ceCommentato)
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub


    Public Overridable Sub cmdDelComm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelComm.Click
        Try
            ceCommentato.Visible = False
            cmdDelComm.Visible = False
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdDelCreato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelCreato.Click
        Try
            ceCreato.Visible = False
            cmdDelCreato.Visible = False
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the FRMXXSELU user picker with bPar1 True. A non-null ctlPar1 means a user was chosen;
    ''' the opNome of its first row then becomes the chip. The picker is always disposed in Finally.
    ''' </summary>
    Public Overridable Sub CercaUtente(ByRef ceUser As NTSXXMIUS)
        Dim CldP As CLE__CLDP = New CLE__CLDP()
        Dim Frm As FRMXXSELU = Nothing
        Dim dttrit As DataTable

        Try
            Frm = CType(Me.NTSNewFormModal("FRMXXSELU"), FRMXXSELU)
            CldP.bPar1 = True
            ' If the picker's Init fails, the method leaves at once, but the Finally block still
            ' disposes the form.
            If Frm.Init(oMenu, CldP, DittaCorrente) = False Then Exit Sub
            Frm.ShowDialog()
            If CldP.ctlPar1 IsNot Nothing Then
                dttrit = CType(CldP.ctlPar1, DataTable)
                CreaUtente(NTSCStr(dttrit.Rows(0)("opNome")), ceUser)
            End If

        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        Finally
            If Frm IsNot Nothing Then
                Frm.Dispose()
            End If
            Frm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads a user name into a user-chip control through a CLE__CLDP with bPar1 True and strPar1
    ''' set to the name. It then shows the matching delete button: the commenter's button when the
    ''' control is ceCommentato, and the creator's button for any other control.
    ''' </summary>
    Public Overridable Sub CreaUtente(ByVal strUser As String, ByRef ceUser As NTSXXMIUS)
        Dim CleDP As CLE__CLDP = New CLE__CLDP
        Try

            CleDP = New CLE__CLDP
            CleDP.bPar1 = True
            CleDP.strPar1 = strUser
            ceUser.NTSSetParam(oMenu, "", "BNXXFILT", CleDP)
            If ceUser Is ceCommentato Then
                cmdDelComm.Visible = True
            Else
                cmdDelCreato.Visible = True

            End If
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Shortcut that sets the creator filter to the logged-in user's name.
    ''' </summary>
    Public Overridable Sub cmdCreatoSeStesso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreatoSeStesso.Click
        Try
            CreaUtente(oApp.User.Nome, ceCreato)
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Shortcut that sets the commenter filter to the logged-in user's name.
    ''' </summary>
    Public Overridable Sub cmdCommSeStesso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCommSeStesso.Click
        Try
            CreaUtente(oApp.User.Nome, ceCommentato)
        Catch ex As Exception
            Dim Gest As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

End Class
