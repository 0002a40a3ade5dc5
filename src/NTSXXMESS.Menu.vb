' Builds and shows the "Allegati" popup menu of a post and manages the list of user controls on
' the left panel. CreaMenuPop calls IstanziaComponentiMenu, which creates the bar manager and its
' items once, then NTSShowContextMenuFile binds tlbAllegati to mnuOption, applies VisibilitaMenu
' and opens the popup at the cursor. Choosing the activity or opportunity item opens a zoom. A
' non-empty choice becomes a SUPOSTD-shaped row attached to post lPostId, and AggiornaPost(False)
' is then called. AggiungiUtente adds an NTSXXMIUS control per user unless EsisteUtente already
' finds one in arUser, links its relation id to the post and restacks the list.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports DevExpress.XtraBars

Partial Public Class NTSXXMESS
    Inherits NTSUserControl

#Region " Dichiarazioni "
#End Region

#Region " Controlli Form "

#End Region

    ''' <summary>
    ''' Runs only when the menu was built with bModuliAbilitati set, because only then is tlbAttivit
    ''' created and, through Handles, wired to this handler. An empty strIn after ZoomStrIn means
    ''' nothing was chosen, so nothing is attached.
    ''' </summary>
    Public Overridable Sub tlbAttivit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAttivit.ItemClick
        Dim oPatb As New CLE__PATB
        Dim drSpd As DataRow
        Try
            oParent.NTSZOOM.ZoomStrIn("ZOOMCRACT", oParent.DittaCorrente, oPatb)
            If oParent.NTSZOOM.strIn <> "" Then
                ' NewRow gives a detached row with the SUPOSTD schema. It is not added to dsTopic
                ' here but handed to AggiungiFileAPost together with lPostId.
                drSpd = dsTopic.Tables("SUPOSTD").NewRow()
                With drSpd
                    .Item("spd_tipo") = "Y"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_int1") = oParent.NTSZOOM.strIn
                End With
                oCleSoci.AggiungiFileAPost(lPostId, drSpd)
                AggiornaPost(False)
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as tlbAttivit_ItemClick, differing only in the zoom name and in the spd_tipo value
    ''' written into the row.
    ''' </summary>
    Public Overridable Sub tlbOpportun_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOpportun.ItemClick
        Dim oPatb As New CLE__PATB
        Dim drSpd As DataRow
        Try
            oParent.NTSZOOM.ZoomStrIn("ZOOMOPPORTUN", oParent.DittaCorrente, oPatb)
            If oParent.NTSZOOM.strIn <> "" Then
                drSpd = dsTopic.Tables("SUPOSTD").NewRow()
                With drSpd
                    .Item("spd_tipo") = "K"
                    .Item("codditt") = oParent.DittaCorrente
                    .Item("spd_int1") = oParent.NTSZOOM.strIn
                End With
                oCleSoci.AggiungiFileAPost(lPostId, drSpd)
                AggiornaPost(False)
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#Region " Menu Popup "
    ''' <summary>
    ''' Wraps mnuOption. Setting it also copies the bar manager of the given item, or clears it for
    ''' Nothing, and names the popup "NTSMenu" when it has no name yet.
    ''' </summary>
    Public Property NTSMenu() As NTSBarSubItem
        Get
            Return mnuOption.NTSSubMenuItem
        End Get
        Set(ByVal Value As NTSBarSubItem)
            mnuOption.NTSSubMenuItem = Value
            If Value IsNot Nothing Then mnuOption.Manager = Value.Manager Else mnuOption.Manager = Nothing
            If mnuOption.Name = "" Then mnuOption.Name = "NTSMenu"
        End Set
    End Property

    ''' <summary>
    ''' Expects IstanziaComponentiMenu to have run first. VisibilitaMenu runs before every
    ''' ShowPopup, so the visibility rules are applied again each time the menu opens, and the popup
    ''' appears at the current screen position of the mouse pointer.
    ''' </summary>
    Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        NTSMenu = tlbToolbar
        If Not (mnuOption Is Nothing) Then
            VisibilitaMenu()
            mnuOption.ShowPopup(New Point(Cursor.Position.X, Cursor.Position.Y))
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns False without changes when strUser is already listed. It also returns the default
    ''' False when any step throws, since GestError handles the exception and the function falls
    ''' through without a Return.
    ''' </summary>
    Public Overridable Function AggiungiUtente(ByVal strUser As String) As Boolean
        Dim oParam As New CLE__CLDP
        Dim ucUser As NTSXXMIUS
        Dim nTop As Integer, i As Integer
        Try
            If EsisteUtente(strUser) Then
                Return False
            End If
            ucUser = New NTSXXMIUS
            pnLeft.Controls.Add(ucUser)
            oParam.strPar1 = strUser
            oParam.bPar5 = True
            ' The control's own setup must fill dsUser, because the next lines read the first
            ' SURELAZ row; with no row there, Rows(0) throws after the control is already in
            ' pnLeft and arUser.
            ucUser.NTSSetParam(oMenu, "", "BNXXNEWT", oParam)
            arUser.Add(ucUser)
            oCleSoci.AggiungiUserAPost(lPostId, NTSCInt(ucUser.dsUser.Tables("SURELAZ").Rows(0)("sur_relid")))
            ' Restacks every entry from y=16 with a 2-pixel gap, so with 32-pixel-high NTSXXMIUS
            ' controls the tops are 16, 50, 84 and so on.
            nTop = 16
            For i = 0 To arUser.Count - 1
                CType(arUser(i), Control).Top = nTop
                nTop = nTop + CType(arUser(i), Control).Height + 2
            Next
            ' Once a user is added, the label switches to "Post riservato" in crimson and the
            ' expand button appears. Sending lbBackLeft to the back keeps it behind the stacked
            ' user controls.
            lbVisibile.Text = oApp.Tr(Me, 129889912536184927, "Post riservato")
            cmdEspandiUtenti.Visible = True
            lbVisibile.ForeColor = Color.Crimson
            lbBackLeft.SendToBack()
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Only entries whose runtime type name is exactly SytaVan.NTSXXMIUS are compared, so other
    ''' controls in arUser, derived types included, are skipped. Returns False when nothing matches
    ''' or when an error occurs.
    ''' </summary>
    Public Overridable Function EsisteUtente(ByVal strUser As String) As Boolean
        Dim i As Integer
        Try
            For i = 0 To arUser.Count - 1
                If arUser(i).GetType().ToString() = "SytaVan.NTSXXMIUS" Then
                    If CType(arUser(i), NTSXXMIUS).strUser = strUser Then
                        Return True
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Returns True once the popup has been shown; on error GestError handles it and the default
    ''' False is returned.
    ''' </summary>
    Public Overridable Function CreaMenuPop() As Boolean
        Try
            IstanziaComponentiMenu()
            NTSShowContextMenuFile(tlbAllegati)
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub IstanziaComponentiMenu()
        Dim bModuliAbilitati As Boolean
        Try
            ' Builds the items only once. Later calls find tlbAllegati already set and return, so
            ' the item set chosen by bModuliAbilitati stays fixed for the life of the control.
            If Not tlbAllegati Is Nothing Then Return

            ' Either flag is enough. For example, ModuliDittaDitt = 4096 gives 4096 And 4096 =
            ' 4096, so tlbOfferte, tlbOpportun, tlbAttivit and tlbLead are created; otherwise
            ' these fields stay Nothing.
            bModuliAbilitati = (oMenu.ModuliExtDittaDitt(oParent.DittaCorrente) And 32) <> 0 OrElse (oMenu.ModuliDittaDitt(oParent.DittaCorrente) And 4096) <> 0

            Me.NtsBarManager1 = New NTSBarManager
            Me.NtsBar1 = New NTSBar
            Me.tlbAllegati = New NTSBarSubItem
            Me.tlbWeb = New NTSBarMenuItem
            Me.tlbFile = New NTSBarMenuItem
            Me.tlbOrdini = New NTSBarMenuItem
            Me.tlbDocumenti = New NTSBarMenuItem
            Me.tlbClienti = New NTSBarMenuItem
            Me.tlbArticoli = New NTSBarMenuItem
            Me.tlbWss = New NTSBarMenuItem
            If bModuliAbilitati Then
                Me.tlbOfferte = New NTSBarMenuItem
                Me.tlbOpportun = New NTSBarMenuItem
                Me.tlbAttivit = New NTSBarMenuItem
                Me.tlbLead = New NTSBarMenuItem
            End If
            ' BeginInit and EndInit bracket the whole setup, so the manager takes its items, links
            ' and bar as one batch at EndInit.
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'tlbAllegati
            '
            Me.tlbAllegati.Caption = "Allegati"
            Me.tlbAllegati.Id = 0
            If bModuliAbilitati Then
                ' The True argument starts a new group before that link, and the order of this
                ' array is the order of the entries in the popup.
                Me.tlbAllegati.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbClienti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLead), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbArticoli), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOfferte, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdini), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDocumenti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAttivit), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOpportun), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWeb), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWss)})
            Else
                Me.tlbAllegati.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbClienti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbArticoli), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdini, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDocumenti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWeb), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbWss)})
            End If
            Me.tlbAllegati.Name = "tlbRelaz"
            '
            'tlbWeb
            '
            Me.tlbWeb.Caption = "Pagina Web"
            Me.tlbWeb.Id = 36
            Me.tlbWeb.Name = "tlbWeb"
            '
            'tlbFile
            '
            Me.tlbFile.Caption = "File"
            Me.tlbFile.Id = 44
            Me.tlbFile.Name = "tlbFile"
            '
            'tlbOrdini
            '
            Me.tlbOrdini.Caption = "Ordini"
            Me.tlbOrdini.Id = 38
            Me.tlbOrdini.Name = "tlbOrdini"
            '
            'tlbDocumenti
            '
            Me.tlbDocumenti.Caption = "Documenti"
            Me.tlbDocumenti.Id = 39
            Me.tlbDocumenti.Name = "tlbDocumenti"
            '
            'tlbClienti
            '
            Me.tlbClienti.Caption = "Clienti\Fornitori"
            Me.tlbClienti.Id = 52
            Me.tlbClienti.Name = "tlbClienti"
            '
            'tlbArticoli
            '
            Me.tlbArticoli.Caption = "Articoli"
            Me.tlbArticoli.Id = 41
            Me.tlbArticoli.Name = "tlbArticoli"
            '
            'tlbWss
            '
            Me.tlbWss.Caption = "WSS"
            Me.tlbWss.Id = 42
            Me.tlbWss.Name = "tlbWss"
            If bModuliAbilitati Then
                '
                'tlbOfferte
                '
                Me.tlbOfferte.Caption = "Offerte"
                Me.tlbOfferte.Id = 37
                Me.tlbOfferte.Name = "tlbOfferte"
                '
                'tlbAttivit
                '
                Me.tlbAttivit.Caption = "Attività"
                Me.tlbAttivit.Id = 50
                Me.tlbAttivit.Name = "tlbAttivit"
                '
                'tlbOpportun
                '
                Me.tlbOpportun.Caption = "Opportunità"
                Me.tlbOpportun.Id = 51
                Me.tlbOpportun.Name = "tlbOpportun"
                '
                'tlbLead
                '
                Me.tlbLead.Caption = "Leads"
                Me.tlbLead.Id = 40
                Me.tlbLead.Name = "tlbLead"
            End If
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
            If bModuliAbilitati Then
                Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbAllegati, Me.tlbClienti, Me.tlbLead, Me.tlbArticoli, Me.tlbOfferte, Me.tlbOrdini, Me.tlbDocumenti, Me.tlbAttivit, Me.tlbOpportun, Me.tlbFile, Me.tlbWeb, Me.tlbWss})
            Else
                Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbAllegati, Me.tlbClienti, Me.tlbArticoli, Me.tlbOrdini, Me.tlbDocumenti, Me.tlbFile, Me.tlbWeb, Me.tlbWss})
            End If
            ' MaxItemId equals the highest Id assigned above, 52 for tlbClienti.
            Me.NtsBarManager1.MaxItemId = 52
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
            ' The bar itself stays hidden; tlbAllegati is reached only through the popup opened by
            ' NTSShowContextMenuFile.
            Me.NtsBar1.Visible = False
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' tlbWss follows the AbilitaAllegatoWSS setting, whose default "0" CBool turns into False. For
    ''' SocialUser "G" or "E", tlbAllegati and the record items are hidden, while tlbFile and tlbWeb
    ''' are left as they are. The Nothing checks cover the four items that exist only with
    ''' bModuliAbilitati.
    ''' </summary>
    Public Overridable Sub VisibilitaMenu()
        Try
            tlbWss.Visible = CBool(oMenu.GetSettingBus("OPZIONI", ".", ".", "AbilitaAllegatoWSS", "0", ".", "0"))
            If oApp.User.SocialUser = "G" OrElse oApp.User.SocialUser = "E" Then
                tlbAllegati.Visible = False
                tlbClienti.Visible = False
                If tlbLead IsNot Nothing Then tlbLead.Visible = False
                tlbArticoli.Visible = False
                If tlbOfferte IsNot Nothing Then tlbOfferte.Visible = False
                tlbOrdini.Visible = False
                tlbDocumenti.Visible = False
                If tlbAttivit IsNot Nothing Then tlbAttivit.Visible = False
                If tlbOpportun IsNot Nothing Then tlbOpportun.Visible = False
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
