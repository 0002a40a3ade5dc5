' Displays one post and lets the user act on it: its linked users, its attachments, and its text
' followed by its comments with vote counts. Init must run first, because it creates the oCleSoci
' entity and reads lPostId, and every later call depends on both. On Load, InizializzaInterfaccia
' defines the three grid tables, and CaricaDati then fills them from the dsTopic dataset returned
' by GetNotizieData. Each toolbar, button and menu handler writes through oCleSoci, such as adding
' an attachment, adding users, voting or saving permissions. Most of them then call CaricaDati
' again, which rebuilds all three grids from fresh data. New attachment rows are created with
' NewRow on the SUPOSTD table of dsTopic and passed to AggiungiFileAPost without being added to
' that table.
Imports DevExpress.XtraBars
Imports System.IO
Imports System.Drawing.Drawing2D.LinearGradientMode
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class FRMXXCOMS
    Inherits FRM__CHIL

    ''' <summary>
    ''' Parameters received by Init; only dPar1 is read in this class, and it supplies the post id.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Entity created in Init by NTSIstanziaDll; every read and write of post data in this form
    ''' goes through it, so it must exist before Load runs.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Id of the displayed post, taken from oCallParams.dPar1; it is passed to every entity call
    ''' and to the new-comment control.
    ''' </summary>
    Public lPostId As Integer
    ''' <summary>
    ''' File picker used by tlbFile_ItemClick; its oMenu is assigned just before each ShowDialog.
    ''' </summary>
    Public fdSelectFile As New NTSOpenFileDialog
    ''' <summary>
    ''' Backs grUser; each row pairs a CLE__CLDP in xx_tag with the two-line text shown for the
    ''' user.
    ''' </summary>
    Public dttUser As New DataTable
    ''' <summary>
    ''' Backs grFile; xx_tag holds the CLE__CLDP built by GeneraParamGest, which cmdApriFile_Click
    ''' reads to open the attachment.
    ''' </summary>
    Public dttFile As New DataTable
    ''' <summary>
    ''' Backs grComm; the first row is the post itself with xx_id 0, and each later row is a comment
    ''' keyed by spc_riga.
    ''' </summary>
    Public dttComm As New DataTable
    Public dcUser As New BindingSource
    Public dcFile As New BindingSource
    Public dcComm As New BindingSource
    ''' <summary>
    ''' Filled by GetNotizieData in each CaricaDati call; handlers read its USER, SUPOSTD, SUPOSTT,
    ''' SUPOSTLK and SUPOSTN tables, so they assume a load has succeeded.
    ''' </summary>
    Public dsTopic As DataSet = Nothing
    ''' <summary>
    ''' Popup that wraps the tlbAllegati submenu through the NTSMenu property and is shown by
    ''' NTSShowContextMenuFile.
    ''' </summary>
    Public mnuOption As New NTSPopupMenu

#Region " Codice Aggiunto "

    ' ----------------------------------------------------------------------------------------
    ' Metodo INIT 
    ' ----------------------------------------------------------------------------------------
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        ' oMenu and oApp are assigned first because every later step, including error messages,
        ' goes through them.
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta falls back to oApp.Ditta, so DittaCorrente is never left unset.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        GctlTipoDoc = ""

        InitializeComponent()
        ' Read after InitializeComponent, so the designer size becomes the smallest size the form
        ' can be resized to.
        Me.MinimumSize = Me.Size

        ' Converted with NTSCInt; the post id is stored before the entity is created, but it is
        ' only used from Load onward.
        lPostId = NTSCInt(oCallParams.dPar1)

        Dim sErrore As String = ""
        Dim ogg As Object = Nothing
        ' The entity class is loaded by name; on failure the error text is shown between pipes and
        ' Init returns False, so the caller should not show the form.
        If NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", ogg, sErrore, False, "", "") = False Then
            Call oApp.MsgBoxErr(oApp.Tr(Me, 127791222149375000, "ERRORE in fase di creazione Entity:" & Chr(13) & Chr(10) & "|" & sErrore & "|"))
            Return False
        End If
        oCleSoci = CType(ogg, CLEXXSOCI)
        ' Fills bRemoting, strRemoteServer and strRemotePort, which the entity Init call below
        ' then uses.
        bRemoting = Menu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

        ' The handler is attached before oCleSoci.Init, so events raised during that init already
        ' reach GestisciEventiEntity.
        AddHandler oCleSoci.RemoteEvent, New NTSEventHandler(AddressOf GestisciEventiEntity)

        ' A False result is returned unchanged, with no message of its own at this level.
        If oCleSoci.Init(oApp, Me.NTSScript, oMenu.oCleComm, "TABPAGA", bRemoting, strRemoteServer, strRemotePort) = False Then
            Return False
        End If


        Return True

    End Function

    ''' <summary>
    ''' The interface is set up before the data because CaricaDati adds rows to tables whose columns
    ''' are created in InizializzaInterfaccia.
    ''' </summary>
    Public Overridable Sub FRMXXCOMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call InizializzaInterfaccia()
            Call CaricaDati()

        Catch ex As Exception

            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub



    Public Overridable Sub InizializzaInterfaccia()
        Try
            ' The new-comment control receives the post id in dPar1, so whatever it creates is
            ' tied to this post.
            Dim Param As New CLE__CLDP
            Param.dPar1 = lPostId
            ceNewc.NTSSetParam(oMenu, oApp.Tr(Me, 130397093677290862, "Nuovo commento"), "BNXXCOMS", Param)

            ' When the new-comment control raises AnnullaCommento, the whole form closes through
            ' ChiudiProgramma.
            AddHandler ceNewc.AnnullaCommento, AddressOf ChiudiProgramma

            ' Must run before the next line: NTSMenu returns the submenu that CreaMenuPop assigns.
            Call CreaMenuPop()


            cmdAggDocu.NTSContextMenu = NTSMenu

            '---- Setta le proprieta' delle griglie -----------------------

            dttUser.Columns.Add("xx_tag", GetType(Object))
            ' xx_tag is typed Object so it can hold the CLE__CLDP for each user;
            ' cmdNotifiche_Click reads it back.
            dttUser.Columns.Add("xx_user", GetType(String))

            dttUser.AcceptChanges()

            grvUser.NTSSetParam(oMenu, oApp.Tr(Me, 130391094283381397, "griglia utenti"))

            xx_user.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130391094302283338, "Utenti"), 0, True, True)
            xx_user.Width += 20

            ' All three grids are read-only and disabled, so rows change only when CaricaDati
            ' rebuilds them.
            grvUser.NTSAllowDelete = False
            grvUser.NTSAllowInsert = False
            grvUser.NTSAllowUpdate = False
            grvUser.Enabled = False
            ' Doubled because each user cell holds two lines, the name and the company, joined
            ' with CR LF.
            grvUser.RowHeight *= 2

            dcUser.DataSource = dttUser
            grUser.DataSource = dcUser

            ' xx_tag here holds the CLE__CLDP used to reopen the attachment.
            dttFile.Columns.Add("xx_tag", GetType(Object))
            dttFile.Columns.Add("xx_file", GetType(String))

            dttFile.AcceptChanges()

            grvFile.NTSSetParam(oMenu, oApp.Tr(Me, 130390897034132692, "griglia allegati"))

            xx_file.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130390947162438089, "Allegato"), 0, True, True)
            xx_file.Width += 20

            grvFile.NTSAllowDelete = False
            grvFile.NTSAllowInsert = False
            grvFile.NTSAllowUpdate = False
            grvFile.Enabled = False
            ' Doubled for the same reason as the user grid: each attachment text is two label
            ' lines.
            grvFile.RowHeight *= 2

            dcFile.DataSource = dttFile
            grFile.DataSource = dcFile

            ' xx_id is Object because it receives 0 for the post and the raw spc_riga value for
            ' comments; AggiornaLikeIt converts it with NTSCInt.
            dttComm.Columns.Add("xx_id", GetType(Object))
            dttComm.Columns.Add("xx_data", GetType(Object))
            dttComm.Columns.Add("xx_utente", GetType(String))
            dttComm.Columns.Add("xx_commento", GetType(String))
            dttComm.Columns.Add("xx_pareri", GetType(String))

            dttComm.AcceptChanges()

            grvComm.NTSSetParam(oMenu, oApp.Tr(Me, 130397133137296943, "griglia allegati"))

            xx_data.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397134854933276, "Data"), 0, True, True)
            xx_utente.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397134872542670, "Utente"), 0, True, True)
            xx_commento.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397134893392337, "Commento"), 0, True, True)
            xx_pareri.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397134893392338, "Pareri"), 0, True, True)

            xx_data.Width = 70
            xx_utente.Width = 110
            xx_pareri.Width = 90
            ' The comment column takes twice its designer width, while the other three columns get
            ' fixed widths.
            xx_commento.Width *= 2

            grvComm.NTSAllowDelete = False
            grvComm.NTSAllowInsert = False
            grvComm.NTSAllowUpdate = False
            grvComm.Enabled = False
            ' Quadrupled because the Pareri cell always has three lines and the date cell has two.
            grvComm.RowHeight *= 4

            dcComm.DataSource = dttComm
            grComm.DataSource = dcComm

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every grid from the entity: users, attachments, then the post text followed by each
    ''' comment. The entity state is not cached beyond dsTopic, so this is the refresh step after
    ''' every change.
    ''' </summary>
    Public Overridable Sub CaricaDati()
        Try

            ' Cleared first so repeated calls do not duplicate rows; if GetNotizieData then fails,
            ' all three grids stay empty.
            dttUser.Clear()
            dttFile.Clear()
            dttComm.Clear()

            If oCleSoci.GetNotizieData(lPostId, dsTopic) = False Then
                Exit Sub
            End If


            Dim dtrRow As DataRow
            Dim cUser As NTSXXUSER
            Dim cFile As NTSXXGEST
            Dim cParam As CLE__CLDP
            Dim strTitolo As String
            Dim strTitFile As String

            '------------------------------------------------------------------------------------------
            ' Popolo la lista degli utenti associati al post
            '------------------------------------------------------------------------------------------
            For Each dtrRow In dsTopic.Tables("USER").Rows
                ' Each user control is created only to resolve the display texts. It is added to
                ' pnLeft, configured, its labels are read, and it is then disposed, so only the
                ' text and cParam survive.
                cUser = New NTSXXUSER

                pnLeft.Controls.Add(cUser)

                cParam = New CLE__CLDP
                cParam.bPar1 = True
                ' bPar1 True plus the user name in strPar1 is the parameter set passed to the user
                ' control in every user lookup of this method.
                cParam.strPar1 = NTSCStr(dtrRow("sur_opnome2"))

                cUser.NTSSetParam(oMenu, Nothing, "BNXXMESS", cParam)
                strTitolo = cUser.lbNome.Text & Chr(13) & Chr(10) & cUser.lbAzienda.Text
                ' When the user control found a SURELAZ row, its sur_relid is kept in dPar2 of the
                ' row tag.
                If cUser.dsUser.Tables("SURELAZ").Rows.Count > 0 Then
                    cParam.dPar2 = NTSCInt(cUser.dsUser.Tables("SURELAZ").Rows(0)("sur_relid"))
                End If
                cUser.Dispose()
                cUser = Nothing

                ' CR LF counts as white space for Trim, so when both labels are empty strTitolo
                ' trims to "" and the user is skipped.
                If strTitolo.Trim <> "" Then
                    dttUser.Rows.Add(cParam, strTitolo)
                End If
            Next

            dttUser.AcceptChanges()

            '------------------------------------------------------------------------------------------
            ' Popolo la lista dei file associati al post
            '------------------------------------------------------------------------------------------
            For Each dtrRow In dsTopic.Tables("SUPOSTD").Rows
                ' Same create, read and dispose pattern as for users, but with an attachment
                ' control placed in pnRight.
                cFile = New NTSXXGEST
                pnRight.Controls.Add(cFile)

                ' The same cParam is both used to configure the control and stored in the row, so
                ' opening the attachment later uses exactly these values.
                cParam = GeneraParamGest(dtrRow)
                cFile.NTSSetParam(oMenu, "", "BNXXNEWT", cParam)
                strTitFile = cFile.lbLinea1.Text & Chr(13) & Chr(10) & cFile.lbLinea2.Text
                cFile.Dispose()
                cFile = Nothing

                If strTitFile.Trim <> "" Then
                    dttFile.Rows.Add(cParam, strTitFile)
                End If

            Next

            dttFile.AcceptChanges()

            '------------------------------------------------------------------------------------------
            ' Popolo il testo del post
            '------------------------------------------------------------------------------------------
            Dim dtrCommento As DataRow
            Dim dsComm As DataSet

            ' Row 0 of SUPOSTT is the post itself; this step expects that table to have at least
            ' one row.
            dtrCommento = dsTopic.Tables("SUPOSTT").Rows(0)
            ' utente
            cUser = New NTSXXUSER
            pnLeft.Controls.Add(cUser)

            cParam = New CLE__CLDP
            cParam.bPar1 = True
            cParam.strPar1 = NTSCStr(dtrCommento("spt_opnome"))

            cUser.NTSSetParam(oMenu, Nothing, "BNXXMESS", cParam)
            strTitolo = cUser.lbNome.Text & Chr(13) & Chr(10) & cUser.lbAzienda.Text
            ' The date cell shows the short date above the long time of spt_dtorpost.
            strTitFile = NTSCDate(dtrCommento("spt_dtorpost")).ToShortDateString & Chr(13) & Chr(10) & NTSCDate(dtrCommento("spt_dtorpost")).ToLongTimeString
            cUser.Dispose()
            cUser = Nothing

            If strTitolo.Trim <> "" Then
                ' The post row uses id 0 and counts votes from the SUPOSTLK table of dsTopic,
                ' whereas comment rows use their own dataset.
                dttComm.Rows.Add(0, strTitFile, strTitolo, TestoDaRTFaSemplice(NTSCStr(dtrCommento("spt_testo"))), TestoPareri(dsTopic.Tables("SUPOSTLK")))
            End If

            dtrCommento = Nothing
            ' Comments follow the post in the order their rows come back from the entity.
            For Each dtrRow In dsTopic.Tables("SUPOSTCO").Rows
                '------------------------------------------------------------------------------------------
                ' Popolo i commenti al post
                '------------------------------------------------------------------------------------------
                ' utente
                cUser = New NTSXXUSER
                pnLeft.Controls.Add(cUser)

                cParam = New CLE__CLDP
                cParam.bPar1 = True
                cParam.strPar1 = NTSCStr(dtrRow("spc_opnome"))

                cUser.NTSSetParam(oMenu, Nothing, "BNXXMESS", cParam)
                strTitolo = cUser.lbNome.Text & Chr(13) & Chr(10) & cUser.lbAzienda.Text
                ' Built like the post's date cell, but from spc_dtorcomm.
                strTitFile = NTSCDate(dtrRow("spc_dtorcomm")).ToShortDateString & Chr(13) & Chr(10) & NTSCDate(dtrRow("spc_dtorcomm")).ToLongTimeString
                cUser.Dispose()
                cUser = Nothing

                dsComm = Nothing
                ' Each comment's votes need a separate GetCommento call; a failure exits here,
                ' leaving the rows already added and skipping the remaining comments and the
                ' AcceptChanges call.
                If oCleSoci.GetCommento(lPostId, NTSCInt(dtrRow("spc_riga")), dsComm) = False Then
                    Exit Sub
                End If

                If strTitolo.Trim <> "" Then
                    ' xx_id gets spc_riga, which AggiornaLikeIt later sends to LikeIt to vote on
                    ' this comment.
                    dttComm.Rows.Add(dtrRow("spc_riga"), strTitFile, strTitolo, TestoDaRTFaSemplice(NTSCStr(dtrRow("spc_testo"))), TestoPareri(dsComm.Tables("SUPOSTLK")))
                End If
            Next

            dttComm.AcceptChanges()

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Converts one SUPOSTD row into the CLE__CLDP used both by the attachment control and by
    ''' cmdApriFile_Click, keyed on spd_tipo. For W and F, strPar2 is spd_path; for every other
    ''' listed type, strPar2 is codditt. A: strPar3 is spd_codart. C: dPar1 is spd_conto. D and O:
    ''' strPar3 is tipork, strPar4 is serie, dPar1 is anno and dPar2 is numdoc; G also adds dPar3
    ''' from spd_vers. S: dPar1 is spd_int1. F: strPar3 is spd_idfile. Any other type gets only the
    ''' two flags; on exception the result is Nothing.
    ''' </summary>
    Public Overridable Function GeneraParamGest(ByVal dtrRow As DataRow) As CLE__CLDP
        Dim cParam As New CLE__CLDP
        Dim strError As String
        Dim strTipo As String

        Try
            cParam.bPar1 = True
            ' bPar2 is the inverse of cmdAggDocu visibility, so it is True exactly when that
            ' button is hidden.
            cParam.bPar2 = Not (cmdAggDocu.Visible)

            strTipo = NTSCStr(dtrRow("spd_tipo"))
            If strTipo = "W" Then
                cParam.strPar1 = "W"
                cParam.strPar2 = NTSCStr(dtrRow("spd_path"))
            ElseIf strTipo = "A" Then
                cParam.strPar1 = "A"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.strPar3 = NTSCStr(dtrRow("spd_codart"))
            ElseIf strTipo = "C" Then
                cParam.strPar1 = "C"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.dPar1 = NTSCInt(dtrRow("spd_conto"))
            ElseIf strTipo = "D" Then
                cParam.strPar1 = "D"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.strPar3 = NTSCStr(dtrRow("spd_tipork"))
                cParam.strPar4 = NTSCStr(dtrRow("spd_serie"))
                cParam.dPar1 = NTSCInt(dtrRow("spd_anno"))
                cParam.dPar2 = NTSCInt(dtrRow("spd_numdoc"))
            ElseIf strTipo = "O" Then
                cParam.strPar1 = "O"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.strPar3 = NTSCStr(dtrRow("spd_tipork"))
                cParam.strPar4 = NTSCStr(dtrRow("spd_serie"))
                cParam.dPar1 = NTSCInt(dtrRow("spd_anno"))
                cParam.dPar2 = NTSCInt(dtrRow("spd_numdoc"))
            ElseIf strTipo = "G" Then
                cParam.strPar1 = "G"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.strPar3 = NTSCStr(dtrRow("spd_tipork"))
                cParam.strPar4 = NTSCStr(dtrRow("spd_serie"))
                cParam.dPar1 = NTSCInt(dtrRow("spd_anno"))
                cParam.dPar2 = NTSCInt(dtrRow("spd_numdoc"))
                cParam.dPar3 = NTSCInt(dtrRow("spd_vers"))
            ElseIf strTipo = "S" Then
                cParam.strPar1 = "S"
                cParam.strPar2 = NTSCStr(dtrRow("codditt"))
                cParam.dPar1 = NTSCInt(dtrRow("spd_int1"))
            ElseIf strTipo = "F" Then
                cParam.strPar1 = "F"
                cParam.strPar2 = NTSCStr(dtrRow("spd_path"))
                cParam.strPar3 = NTSCStr(dtrRow("spd_idfile"))

            End If

            Return cParam

        Catch ex As Exception
            strError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads the RTF into a throwaway RichTextBox through SelectedRtf and returns its Text
    ''' property, dropping all formatting. Using disposes the control on both paths, and any
    ''' exception yields "".
    ''' </summary>
    Public Overridable Function TestoDaRTFaSemplice(ByVal strTestoRTF As String) As String
        Try
            Using txtRTF As New RichTextBox
                txtRTF.SelectedRtf = NTSCStr(strTestoRTF)
                Return txtRTF.Text
            End Using
        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Handler for the new-comment control's AnnullaCommento event; its signature matches the
    ''' NTSEventHandler pattern with a ByRef NTSEventArgs.
    ''' </summary>
    Public Overridable Sub ChiudiProgramma(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Exit Sub
    End Sub

    Public Overridable Sub cmdApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApriFile.Click
        Dim Cp As CLE__CLDP = Nothing
        Dim dttResult As New DataTable

        Try
            Dim strComm As String
            Dim dtrRow As DataRow

            ' The loop returns the current row's tag only if an identical tag object is present in
            ' dttFile; with no current row, Cp stays Nothing and the method exits.
            If Not grvFile.NTSGetCurrentDataRow Is Nothing Then
                For Each dtrRow In dttFile.Rows
                    If dtrRow("xx_tag").Equals(grvFile.NTSGetCurrentDataRow("xx_tag")) Then
                        Cp = CType(grvFile.NTSGetCurrentDataRow("xx_tag"), CLE__CLDP)
                        Exit For
                    End If
                Next
            End If

            If Cp Is Nothing Then
                Exit Sub
            End If

            strComm = ""

            ' The inner Try reports failures while opening, so the Finally of the outer block
            ' still clears dttResult.
            Try

                Select Case Cp.strPar1
                    Case "F" ' Path file 
                        ' For F, strPar2 is the file name and strPar3 its spd_idfile folder.
                        IS_ShowFileOnSbc(oMenu.getSocialFilesDir() & Cp.strPar3 & "\" & Cp.strPar2)

                    Case "D" ' Documento
                        ' Command format is APRI;tipork;year;serie;number, with the year padded to
                        ' 4 digits and the number to 9. For example, year 7 and number 123 give
                        ' "0007" and "000000123".
                        strComm = "APRI;" & Cp.strPar3 & ";" & NTSCStr(Cp.dPar1).PadLeft(4, "0"c) & ";" & Cp.strPar4 & ";" & NTSCStr(Cp.dPar2).PadLeft(9, "0"c)
                        oMenu.RunChild("SytaVan", "FRMVEBOLL", "", Cp.strPar2, "", "BNVEBOLL", Nothing, strComm, False, False)

                    Case "O" ' Ordine
                        strComm = "APRI;" & Cp.strPar3 & ";" & NTSCStr(Cp.dPar1).PadLeft(4, "0"c) & ";" & Cp.strPar4 & ";" & NTSCStr(Cp.dPar2).PadLeft(9, "0"c)
                        oMenu.RunChild("SytaVan", "FRMORGSOR", "", Cp.strPar2, "", "BNORGSOR", Nothing, strComm, False, False)

                    Case "G" ' Preventivo
                        ' Unlike D and O, the G format has no tipork:
                        ' APRI;year;serie;number;version, with the version also padded to 9
                        ' digits.
                        strComm = "APRI;" & NTSCStr(Cp.dPar1).PadLeft(4, "0"c) & ";" & Cp.strPar4 & ";" & NTSCStr(Cp.dPar2).PadLeft(9, "0"c) & ";" & NTSCStr(Cp.dPar3).PadLeft(9, "0"c)
                        oMenu.RunChild("BSCRGSOF", "CLSCRGSOF", "", Cp.strPar2, "", "BNORGSOR", Nothing, strComm, False, False)

                    Case "A" ' Articolo
                        ' Looks up the article code in ARTICO for the stored company; dttResult
                        ' row 0 then supplies the code and the company used below, so the lookup
                        ' must return a row.
                        oMenu.ValCodiceDb(Cp.strPar3, Cp.strPar2, "ARTICO", "S", "", dttResult, "", "", "")
                        strComm = "APRI;" & NTSCStr(dttResult.Rows(0)("ar_codart"))
                        ' The article type picks the form: N opens FRMMGARTI, V opens FRMMGARTV
                        ' and T opens FRMTCARTV; any other type opens nothing.
                        Dim strTipoArtic As String = oMenu.GetTipoArticolo(NTSCStr(dttResult.Rows(0)("codditt")), NTSCStr(dttResult.Rows(0)("ar_codart")))

                        If strTipoArtic = "N" Then ' Articolo
                            oMenu.RunChild("SytaVan", "FRMMGARTI", "", NTSCStr(dttResult.Rows(0)("codditt")), "", "BNMGARTI", Nothing, strComm, False, False)
                        ElseIf strTipoArtic = "V" Then ' Gruppo varianti
                            oMenu.RunChild("SytaVan", "FRMMGARTV", "", NTSCStr(dttResult.Rows(0)("codditt")), "", "BNMGARTV", Nothing, strComm, False, False)
                        ElseIf strTipoArtic = "T" Then ' Gruppo taglie\colori
                            oMenu.RunChild("SytaVan", "FRMTCARTV", "", NTSCStr(dttResult.Rows(0)("codditt")), "", "BNTCARTV", Nothing, strComm, False, False)
                        End If

                    Case "C" ' Fornitore-Cliente
                        ' The account number is looked up in ANAGRA; an_tipo and an_conto from the
                        ' first result row build the APRI command for FRM__CLIE.
                        oMenu.ValCodiceDb(Cp.dPar1.ToString, Cp.strPar2, "ANAGRA", "N", "", dttResult, "", "", "")
                        strComm = "APRI;" & NTSCStr(dttResult.Rows(0)("an_tipo")) & ";" & NTSCStr(dttResult.Rows(0)("an_conto"))
                        oMenu.RunChild("SytaVan", "FRM__CLIE", "", NTSCStr(dttResult.Rows(0)("codditt")), "", "BN__CLIE", Nothing, strComm, False, False)

                    ' L, P, T, H and R are accepted but do nothing; only W among the remaining
                    ' cases acts, running its stored path through IS_ExecOnSbc.
                    Case "L" ' Lista relativa
                    Case "W"
                        IS_ExecOnSbc("", Cp.strPar2)
                    Case "P" ' Progetto
                    Case "T" ' Commessa
                    Case "H" ' impegno
                    Case "R" ' risorsa

                End Select


            Catch ex As Exception
                Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally
            ' dttResult is reused by the A and C lookups, so it is cleared on every exit path.
            dttResult.Clear()
        End Try


        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds the recipient list for the post's notification settings, lets the user edit them in
    ''' FRMXXNOTP, then stamps each row with this post and saves it.
    ''' </summary>
    Public Overridable Sub cmdNotifiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNotifiche.Click
        Dim intLoop As Integer = 0
        Dim clpParam As New CLE__CLDP

        Try
            Dim strUser As String
            Dim dtrRow As DataRow

            strUser = ""
            For Each dtrRow In dttUser.Rows
                ' A nonzero dPar1 is expanded by GetUserDaLista and its text is appended as
                ' returned; otherwise strPar1 is appended with a trailing comma.
                If CType(dtrRow("xx_tag"), CLE__CLDP).dPar1 <> 0 Then
                    strUser &= oCleSoci.GetUserDaLista(NTSCInt(CType(dtrRow("xx_tag"), CLE__CLDP).dPar1))
                Else
                    strUser &= CType(dtrRow("xx_tag"), CLE__CLDP).strPar1 & ","
                End If
            Next
            If strUser.Length > 0 Then
                ' The current user is appended last, with no trailing comma. For example, tags U1
                ' and U2 give "U1,U2,current", which splits into three names.
                strUser &= oApp.User.Nome
                oCleSoci.PreparaDatiConfigNotifichePost(strUser.Split(","c), dsTopic)
            Else
                ' With no linked users, the post author in dsTopic is overwritten in memory with
                ' the current user, and Nothing is passed instead of a name list.
                dsTopic.Tables("SUPOSTT").Rows(0)("spt_opnome") = oApp.User.Nome
                oCleSoci.PreparaDatiConfigNotifichePost(Nothing, dsTopic)
            End If
            ' FRMXXNOTP edits the SUPOSTN table in place through ctlPar1, so the loop below sees
            ' the edited rows.
            clpParam.ctlPar1 = dsTopic.Tables("SUPOSTN")
            oMenu.RunChild("SytaVan", "FRMXXNOTP", "", DittaCorrente, "", "BNXXSOCI", clpParam, "", True, True)
            ' Every notification row is given lPostId before saving, including rows the dialog
            ' added.
            For Each dtrRow In dsTopic.Tables("SUPOSTN").Rows
                dtrRow("sn_postid") = lPostId
            Next
            oCleSoci.SalvaConfigNotifichePost(dsTopic.Tables("SUPOSTN"))

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Exit Sub

    End Sub

    Public Overridable Sub cmdAggUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggUser.Click
        Dim clpParam As New CLE__CLDP
        Dim dtbTable As DataTable
        Dim cForm As FRMXXSELU
        Dim cUser As NTSXXMIUS

        cForm = Nothing
        Try

            ' FRMXXSELU returns its selection as a DataTable in ctlPar1 of the same clpParam
            ' passed to Init; Nothing means no selection.
            cForm = CType(NTSNewFormModal("FRMXXSELU"), FRMXXSELU)
            If cForm.Init(oMenu, clpParam, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            cForm.ShowDialog()
            If clpParam.ctlPar1 Is Nothing = False Then
                dtbTable = CType(clpParam.ctlPar1, DataTable)
                For intLoop As Integer = 0 To dtbTable.Rows.Count - 1
                    ' For each selected name, a temporary user control resolves the SURELAZ
                    ' relation, whose sur_relid is linked to the post; row 0 of that table must
                    ' exist.
                    cUser = New NTSXXMIUS
                    ' clpParam is replaced per row, which is fine because dtbTable already holds
                    ' the selection.
                    clpParam = New CLE__CLDP
                    pnLeft.Controls.Add(cUser)
                    clpParam.strPar1 = NTSCStr(dtbTable.Rows(intLoop)("opNome"))
                    clpParam.bPar5 = True
                    cUser.NTSSetParam(oMenu, "", "BNXXNEWT", clpParam)
                    oCleSoci.AggiungiUserAPost(lPostId, NTSCInt(cUser.dsUser.Tables("SURELAZ").Rows(0)("sur_relid")))
                    cUser.Dispose()
                    cUser = Nothing
                Next
                ' Reloads once after all users are added, so the grid shows the new users.
                Call CaricaDati()
            End If


        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If cForm Is Nothing = False Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try
    End Sub

    Public Overridable Sub cmdContrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContrario.Click
        Try
            ' N is the same code TestoPareri counts as Contrari.
            Call AggiornaLikeIt("N")
        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdIndeciso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIndeciso.Click
        Try
            ' F is the code TestoPareri counts as Indecisi.
            Call AggiornaLikeIt("F")
        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdFavorevole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFavorevole.Click
        Try
            ' S is the code TestoPareri counts as Favorevoli.
            Call AggiornaLikeIt("S")
        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdPermessi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPermessi.Click
        Dim cForm As FRMXXPERM = Nothing
        Dim cParam As New CLE__CLDP

        Try

            cForm = CType(NTSNewFormModal("FRMXXPERM"), FRMXXPERM)
            cParam = New CLE__CLDP
            ' FRMXXPERM receives the SUPOSTT table, which is saved after the dialog closes.
            cParam.ctlPar1 = dsTopic.Tables("SUPOSTT")

            ' Places the popup below the button when the button's screen top plus its height plus
            ' one plus the dialog height is less than this form's height; otherwise it goes 185
            ' pixels above the button top. For example, top 300, button height 24, dialog height
            ' 200 and form height 700 give 525 < 700, so dPar1 is 325.
            If cmdPermessi.PointToScreen(New System.Drawing.Point(0, 0)).Y + (cmdPermessi.Height + 1) + cForm.Height < Me.Height Then
                cParam.dPar1 = cmdPermessi.PointToScreen(New System.Drawing.Point(0, 0)).Y + (cmdPermessi.Height + 1)
            Else
                cParam.dPar1 = cmdPermessi.PointToScreen(New System.Drawing.Point(0, 0)).Y - (150 + 35)
            End If
            ' The X position is the button's horizontal center on screen; a left edge of 400 and a
            ' width of 80 give 440.
            cParam.dPar2 = cmdPermessi.PointToScreen(New System.Drawing.Point(0, 0)).X + NTSCInt((cmdPermessi.Width / 2))
            If cForm.Init(oMenu, cParam, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            cForm.ShowDialog()

            ' Saved however the dialog was closed.
            oCleSoci.AggiornaPost(dsTopic.Tables("SUPOSTT"))

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not cForm Is Nothing Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try

        Exit Sub

    End Sub

#End Region

#Region " Codice di menu "

    ''' <summary>
    ''' Wraps mnuOption: the getter returns its sub-item, and the setter also copies the item's
    ''' Manager, or clears it for Nothing.
    ''' </summary>
    Public Property NTSMenu() As NTSBarSubItem
        Set(ByVal Value As NTSBarSubItem)

            'Assegno l'oggetto NTSMenu al PopUpMenu
            mnuOption.NTSSubMenuItem = Value

            'Assegno allo stesso menu il manager dei sui menuitem
            'in modo da sfruttare l'accellerazione dei tasti di Shortcut
            'Sarebbe piu' comodo se lo facesse da solo
            If Not Value Is Nothing Then
                mnuOption.Manager = Value.Manager
            Else
                mnuOption.Manager = Nothing
            End If

            'Nome del menu
            If mnuOption.Name = "" Then
                mnuOption.Name = "NTSMenu"
            End If

        End Set

        Get
            Return mnuOption.NTSSubMenuItem
        End Get

    End Property

    Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        ' The WSS entry is shown only when the AbilitaAllegatoWSS option converts to True; the
        ' default is "0".
        tlbWss.Visible = CBool(oMenu.GetSettingBus("OPZIONI", ".", ".", "AbilitaAllegatoWSS", "0", ".", "0"))
        NTSMenu = tlbToolbar

        ' The popup opens at the cursor unless IsBis() is True.
        If Not mnuOption Is Nothing AndAlso IsBis() = False Then
            mnuOption.ShowPopup(New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y))
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Adds a local file as a type F attachment. A hidden NTSXXFILE control processes the chosen
    ''' file, and its strFile and strId become spd_path and spd_idfile.
    ''' </summary>
    Public Overridable Sub tlbFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbFile.ItemClick
        Dim CpFile As New CLE__CLDP

        Try
            fdSelectFile.oMenu = oMenu
            If fdSelectFile.ShowDialog = DialogResult.OK Then
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow

                With dtrFile
                    .Item("spd_tipo") = "F"

                    Dim cFile As New NTSXXFILE
                    pnFill.Controls.Add(cFile)
                    ' Hidden because it exists only to handle the file; it is disposed once its
                    ' two values are copied.
                    cFile.Visible = False
                    CpFile.strPar1 = fdSelectFile.FileName
                    CpFile.strPar2 = ""
                    CpFile.bPar5 = True
                    cFile.NTSSetParam(oMenu, "", "BNXXNEWT", CpFile)

                    ' These two values are what cmdApriFile_Click later joins under the social
                    ' files folder.
                    .Item("spd_path") = cFile.strFile
                    .Item("spd_idfile") = cFile.strId

                    cFile.Dispose()
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a web link as a type W attachment when FRMXXWEBP reports bOk; the link text becomes
    ''' spd_path.
    ''' </summary>
    Public Overridable Sub tlbWeb_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWeb.ItemClick
        Dim cForm As FRMXXWEBP = Nothing
        Try

            cForm = CType(NTSNewFormModal("FRMXXWEBP"), FRMXXWEBP)
            If cForm.Init(oMenu, Nothing, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            ' The dialog gets this form's entity instead of creating its own.
            cForm.InitEntity(oCleSoci)
            cForm.ShowDialog()

            If cForm.bOk = True Then
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow

                With dtrFile
                    .Item("spd_tipo") = "W"
                    .Item("spd_path") = cForm.edSiteLink.Text
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not cForm Is Nothing Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' FRMXXSELD in mode G selects a quote; its year, serie, number and revision fill the row that
    ''' GeneraParamGest maps for type G.
    ''' </summary>
    Public Overridable Sub tlbOfferte_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOfferte.ItemClick
        Dim cForm As FRMXXSELD = Nothing
        Dim cpMenu As New CLE__CLDP

        Try
            cForm = CType(NTSNewFormModal("FRMXXSELD"), FRMXXSELD)
            cpMenu.strPar1 = "G"
            If cForm.Init(oMenu, cpMenu, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            cForm.InitEntity(oCleSoci)
            cForm.ShowDialog()

            If cForm.bOk = True Then
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow

                With dtrFile
                    .Item("spd_tipo") = "G"
                    .Item("codditt") = DittaCorrente
                    ' The document type comes from the combo's SelectedValue without conversion.
                    .Item("spd_tipork") = cForm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(cForm.edAnno.Text)
                    .Item("spd_serie") = cForm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(cForm.edNumero.Text)
                    .Item("spd_vers") = NTSCInt(cForm.edRevisione.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not cForm Is Nothing Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Mode O of the same dialog; it fills the same fields as quotes except spd_vers.
    ''' </summary>
    Public Overridable Sub tlbOrdini_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdini.ItemClick
        Dim cForm As FRMXXSELD = Nothing
        Dim cpMenu As New CLE__CLDP

        Try
            cForm = CType(NTSNewFormModal("FRMXXSELD"), FRMXXSELD)
            cpMenu.strPar1 = "O"
            If cForm.Init(oMenu, cpMenu, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            cForm.InitEntity(oCleSoci)
            cForm.ShowDialog()

            If cForm.bOk = True Then
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow

                With dtrFile
                    .Item("spd_tipo") = "O"
                    .Item("codditt") = DittaCorrente
                    .Item("spd_tipork") = cForm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(cForm.edAnno.Text)
                    .Item("spd_serie") = cForm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(cForm.edNumero.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not cForm Is Nothing Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Mode D of the same dialog; the row layout matches orders, differing only in spd_tipo.
    ''' </summary>
    Public Overridable Sub tlbDocumenti_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDocumenti.ItemClick
        Dim cForm As FRMXXSELD = Nothing
        Dim cpMenu As New CLE__CLDP

        Try
            cForm = CType(NTSNewFormModal("FRMXXSELD"), FRMXXSELD)
            cpMenu.strPar1 = "D"
            If cForm.Init(oMenu, cpMenu, DittaCorrente, Nothing) = False Then
                Exit Sub
            End If
            cForm.InitEntity(oCleSoci)
            cForm.ShowDialog()

            If cForm.bOk = True Then
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow

                With dtrFile
                    .Item("spd_tipo") = "D"
                    .Item("codditt") = DittaCorrente
                    .Item("spd_tipork") = cForm.cbTipo.SelectedValue
                    .Item("spd_anno") = NTSCInt(cForm.edAnno.Text)
                    .Item("spd_serie") = cForm.edSerie.Text
                    .Item("spd_numdoc") = NTSCInt(cForm.edNumero.Text)
                End With

                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not cForm Is Nothing Then
                cForm.Dispose()
            End If
            cForm = Nothing
        End Try

    End Sub

    Public Overridable Sub tlbClie_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbClienti.ItemClick
        Dim cParam As New CLE__PATB
        Dim dtrFile As DataRow

        Try
            ' strIn is primed with "0" so that any nonzero value after the zoom means an account
            ' was chosen.
            NTSZOOM.strIn = "0"
            cParam.bTipoProposto = True
            NTSZOOM.ZoomStrIn("ZOOMANAGRAC", DittaCorrente, cParam)
            ' The chosen account number is stored in spd_conto, which GeneraParamGest moves to
            ' dPar1.
            If NTSCInt(NTSZOOM.strIn) <> 0 Then
                dtrFile = dsTopic.Tables("SUPOSTD").NewRow
                With dtrFile
                    .Item("spd_tipo") = "C"
                    .Item("codditt") = DittaCorrente
                    .Item("spd_conto") = NTSCInt(NTSZOOM.strIn)
                End With
                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Exit Sub

    End Sub

    Public Overridable Sub tlbArticoli_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbArticoli.ItemClick
        Dim cParam As New CLE__PATB
        Dim dtrFile As DataRow

        Try
            ' Primed with "" so that a non-empty value afterward means an article was chosen; only
            ' type N articles are offered.
            NTSZOOM.strIn = ""
            cParam.bVisGriglia = True
            cParam.strTipoArticolo = "N"
            NTSZOOM.ZoomStrIn("ZOOMARTICO", DittaCorrente, cParam)
            If Not NTSZOOM.strIn = "" Then
                dtrFile = dsTopic.Tables("SUPOSTD").NewRow
                With dtrFile
                    .Item("spd_tipo") = "A"
                    .Item("codditt") = DittaCorrente
                    .Item("spd_codart") = NTSZOOM.strIn
                End With
                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Exit Sub

    End Sub

    Public Overridable Sub tlbWss_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWss.ItemClick
        Dim strId As String
        Dim dtWss As DataTable = Nothing
        Try
            ' An empty answer does nothing; non-numeric input and ids without a GetWss row are
            ' rejected with a message.
            strId = oApp.InputBoxNew(oApp.Tr(Me, 130101557982509095, "Quesito di WSS da collegare"), "")
            If strId <> "" Then
                If Not IsNumeric(strId) Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101590471984809, "Non è stato indicato un quesito valido"))
                    Exit Sub
                End If
                If oCleSoci.GetWss(DittaCorrente, NTSCInt(strId), dtWss) = False Then
                    Exit Sub
                End If
                If dtWss.Rows.Count = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101560447809685, "Non è stato indicato un quesito esistente"))
                    Exit Sub
                End If
                Dim dtrFile As DataRow = dsTopic.Tables("SUPOSTD").NewRow
                With dtrFile
                    .Item("spd_tipo") = "S"
                    .Item("codditt") = DittaCorrente
                    ' The id is stored in spd_int1, which GeneraParamGest maps to dPar1 for type
                    ' S.
                    .Item("spd_int1") = NTSCInt(strId)
                End With
                oCleSoci.AggiungiFileAPost(lPostId, dtrFile)
                Call CaricaDati()
            End If


        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Exit Sub

    End Sub

#End Region

#Region "Metodi Privati"

    ''' <summary>
    ''' Builds the menu items, then assigns tlbAllegati as NTSMenu and may show the popup. It
    ''' returns True on success; after an exception it falls through and returns the default False.
    ''' </summary>
    Public Overridable Function CreaMenuPop() As Boolean
        Dim dtbSita As New DataTable

        Try

            Call IstanziaComponentiMenu()

            Call NTSShowContextMenuFile(tlbAllegati)

            Return True

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    ''' <summary>
    ''' Builds the attachment submenu in code. Nothing is built when tlbAllegati already exists, so
    ''' repeated calls keep the first menu.
    ''' </summary>
    Public Overridable Sub IstanziaComponentiMenu()
        Try
            If tlbAllegati IsNot Nothing Then
                Return
            End If
            Me.NtsBarManager1 = New NTSBarManager
            Me.NtsBar1 = New NTSBar
            Me.tlbAllegati = New NTSBarSubItem
            Me.tlbWeb = New NTSBarMenuItem
            Me.tlbWss = New NTSBarMenuItem
            Me.tlbFile = New NTSBarMenuItem
            Me.tlbOfferte = New NTSBarMenuItem
            Me.tlbOrdini = New NTSBarMenuItem
            Me.tlbDocumenti = New NTSBarMenuItem
            Me.tlbClienti = New NTSBarMenuItem
            Me.tlbArticoli = New NTSBarMenuItem
            ' BeginInit and EndInit bracket the setup so the manager applies all item settings
            ' together.
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'tlbAllegati
            '
            Me.tlbAllegati.Caption = "Allegati"
            Me.tlbAllegati.Id = 0
            ' Item order sets the menu order; the True flag on Offerte and File starts a new group
            ' before each of them.
            Me.tlbAllegati.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbClienti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbArticoli), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOfferte, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdini), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDocumenti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWeb), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWss)})
            Me.tlbAllegati.Name = "tlbRelaz"
            Me.tlbAllegati.Visible = True
            '
            'tlbWeb
            '
            Me.tlbWeb.Caption = "Pagina Web"
            Me.tlbWeb.Id = 36
            Me.tlbWeb.Name = "tlbWeb"
            Me.tlbWeb.Visible = True
            '
            'tlbFile
            '
            Me.tlbFile.Caption = "File"
            Me.tlbFile.Id = 44
            Me.tlbFile.Name = "tlbFile"
            Me.tlbFile.Visible = True
            '
            'tlbOfferte
            '
            Me.tlbOfferte.Caption = "Offerte"
            Me.tlbOfferte.Id = 37
            Me.tlbOfferte.Name = "tlbOfferte"
            Me.tlbOfferte.Visible = True
            '
            'tlbOrdini
            '
            Me.tlbOrdini.Caption = "Ordini"
            Me.tlbOrdini.Id = 38
            Me.tlbOrdini.Name = "tlbOrdini"
            Me.tlbOrdini.Visible = True
            '
            'tlbDocumenti
            '
            Me.tlbDocumenti.Caption = "Documenti"
            Me.tlbDocumenti.Id = 39
            Me.tlbDocumenti.Name = "tlbDocumenti"
            Me.tlbDocumenti.Visible = True
            '
            'tlbClienti
            '
            Me.tlbClienti.Caption = "Clienti\Fornitori"
            Me.tlbClienti.Id = 40
            Me.tlbClienti.Name = "tlbClienti"
            Me.tlbClienti.Visible = True
            '
            'tlbArticoli
            '
            Me.tlbArticoli.Caption = "Articoli"
            Me.tlbArticoli.Id = 41
            Me.tlbArticoli.Name = "tlbArticoli"
            Me.tlbArticoli.Visible = True
            '
            'tlbWss
            '
            Me.tlbWss.Caption = "WSS"
            Me.tlbWss.Id = 42
            Me.tlbWss.Name = "tlbWss"
            Me.tlbWss.Visible = True
            '
            'NtsBarManager1
            '
            Me.NtsBarManager1.AllowCustomization = False
            Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
            Me.NtsBarManager1.Form = Me
            Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbAllegati, Me.tlbClienti, Me.tlbArticoli, Me.tlbOfferte, Me.tlbOrdini, Me.tlbDocumenti, Me.tlbFile, Me.tlbWeb, Me.tlbWss})
            ' Kept above the highest item Id assigned here, 44.
            Me.NtsBarManager1.MaxItemId = 45
            '
            'NtsBar1
            '
            Me.NtsBar1.BarName = "tlbMain"
            Me.NtsBar1.DockCol = 0
            Me.NtsBar1.DockRow = 0
            Me.NtsBar1.FloatSize = New System.Drawing.Size(60, 22)
            Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAllegati)})
            Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
            Me.NtsBar1.OptionsBar.DisableClose = True
            Me.NtsBar1.OptionsBar.DrawDragBorder = False
            Me.NtsBar1.OptionsBar.UseWholeRow = True
            Me.NtsBar1.Text = "tlbMain"
            ' The bar itself stays hidden; its items are reached only through the popup menu.
            Me.NtsBar1.Visible = False

            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Votes on the selected grComm row: xx_id 0 targets the post and any other value a comment
    ''' row. A failed LikeIt skips the reload; otherwise CaricaDati refreshes the counts.
    ''' </summary>
    Public Overridable Sub AggiornaLikeIt(ByVal strTipo As String)
        Try

            If grvComm.NTSGetCurrentDataRow Is Nothing Then
                Exit Sub
            End If

            If oCleSoci.LikeIt(lPostId, NTSCInt(grvComm.NTSGetCurrentDataRow("xx_id")), strTipo) = False Then
                Exit Sub
            End If

            Call CaricaDati()

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns three lines counting S, F and N votes in spk_valore, adding " *" where the current
    ''' user's vote matches. For example, S, S, N with the user on one S gives "Favorevoli: 2 *",
    ''' "Indecisi: 0", "Contrari: 1". On error it returns "".
    ''' </summary>
    Public Overridable Function TestoPareri(ByVal dttTable As DataTable) As String
        Dim strReturn As String = ""

        Try

            strReturn = oApp.Tr(Me, 130397193884869074, "Favorevoli: ") & CStr(dttTable.Select("spk_valore = 'S'").Length)
            ' The user name is quoted with CStrSQL to build the DataTable.Select filter string.
            If dttTable.Select("spk_valore = 'S' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length > 0 Then
                strReturn &= " *"
            End If
            strReturn &= Chr(13) & Chr(10) & oApp.Tr(Me, 130397193905706386, "Indecisi: ") & CStr(dttTable.Select("spk_valore = 'F'").Length)
            If dttTable.Select("spk_valore = 'F' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length > 0 Then
                strReturn &= " *"
            End If
            strReturn &= Chr(13) & Chr(10) & oApp.Tr(Me, 130397193922168414, "Contrari: ") & CStr(dttTable.Select("spk_valore = 'N'").Length)
            If dttTable.Select("spk_valore = 'N' AND spk_opnome = " & CStrSQL(oApp.User.Nome)).Length > 0 Then
                strReturn &= " *"
            End If

            Return strReturn

        Catch ex As Exception
            Call GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Return ""
    End Function

#End Region

End Class
