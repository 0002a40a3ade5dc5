' Builds a toolbar on demand for this control, holding a single "Allegati" drop-down whose entries
' fall into three groups, and then adjusts which entries are visible. IstanziaComponentiMenu
' creates the bar manager, the bar and the nine items only once, guarded by whether tlbAllegati
' already exists. VisibilitaMenu reads those same item fields, so it must run after the menu has
' been built. Both methods send any exception to CLN__STD.GestError together with the
' application's error info and log file.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports SytaVan.CLN__STD
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class NTSXXNEWT
    Inherits NTSUserControl

    Public Overridable Sub IstanziaComponentiMenu()
        Try
            ' The instance check makes repeated calls harmless: once tlbAllegati exists, nothing
            ' is created a second time and no second set of items is attached to the manager.
            If Not Me.tlbAllegati Is Nothing Then
                Exit Sub
            End If

            Me.NtsBarManager1 = New NTSBarManager()
            Me.NtsBar1 = New NTSBar()
            Me.tlbAllegati = New NTSBarSubItem()
            Me.tlbWeb = New NTSBarMenuItem()
            Me.tlbWss = New NTSBarMenuItem()
            Me.tlbFile = New NTSBarMenuItem()
            Me.tlbOfferte = New NTSBarMenuItem()
            Me.tlbOrdini = New NTSBarMenuItem()
            Me.tlbDocumenti = New NTSBarMenuItem()
            Me.tlbClienti = New NTSBarMenuItem()
            Me.tlbArticoli = New NTSBarMenuItem()
            ' Property changes between BeginInit and the matching EndInit are applied as one
            ' batch, so EndInit must be reached for the manager to finish setting up.
            Me.NtsBarManager1.BeginInit()

            Me.tlbAllegati.Caption = "Allegati"
            Me.tlbAllegati.Id = 0
            ' A True flag on a link starts a new group with a separator, which splits the
            ' drop-down into Clienti/Articoli, then Offerte/Ordini/Documenti, then File/Web/Wss.
            Me.tlbAllegati.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbClienti, DevExpress.XtraBars.BarItem)),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbArticoli, DevExpress.XtraBars.BarItem)),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbOfferte, DevExpress.XtraBars.BarItem), True),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbOrdini, DevExpress.XtraBars.BarItem)),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbDocumenti, DevExpress.XtraBars.BarItem)),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbFile, DevExpress.XtraBars.BarItem), True),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbWeb, DevExpress.XtraBars.BarItem)),
                                                      New DevExpress.XtraBars.LinkPersistInfo(CType(Me.tlbWss, DevExpress.XtraBars.BarItem))})
            ' The item's Name differs from its field name, so any lookup by Name has to use this
            ' string.
            Me.tlbAllegati.Name = "tlbRelaz"

            Me.tlbWeb.Caption = "Pagina Web"
            Me.tlbWeb.Id = 36
            Me.tlbWeb.Name = "tlbWeb"

            Me.tlbFile.Caption = "File"
            Me.tlbFile.Id = 44
            Me.tlbFile.Name = "tlbFile"

            Me.tlbOfferte.Caption = "Offerte"
            Me.tlbOfferte.Id = 37
            Me.tlbOfferte.Name = "tlbOfferte"

            Me.tlbOrdini.Caption = "Ordini"
            Me.tlbOrdini.Id = 38
            Me.tlbOrdini.Name = "tlbOrdini"

            Me.tlbDocumenti.Caption = "Documenti"
            Me.tlbDocumenti.Id = 39
            Me.tlbDocumenti.Name = "tlbDocumenti"

            Me.tlbClienti.Caption = "Clienti\Fornitori"
            Me.tlbClienti.Id = 40
            Me.tlbClienti.Name = "tlbClienti"

            Me.tlbArticoli.Caption = "Articoli"
            Me.tlbArticoli.Id = 41
            Me.tlbArticoli.Name = "tlbArticoli"

            Me.tlbWss.Caption = "WSS"
            Me.tlbWss.Id = 42
            Me.tlbWss.Name = "tlbWss"

            Me.NtsBarManager1.AllowCustomization = False
            Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
            ' These dock controls are used here but not created, so the fields must already be set
            ' up when this method runs.
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
            Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
            Me.NtsBarManager1.Form = Me
            Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbAllegati, Me.tlbClienti, Me.tlbArticoli, Me.tlbOfferte, Me.tlbOrdini, Me.tlbDocumenti, Me.tlbFile,
                                                                             Me.tlbWeb, Me.tlbWss})
            ' The item Ids used are 0 and 36 to 44, so 45 is one more than the highest Id, which
            ' keeps new items from reusing an existing Id.
            Me.NtsBarManager1.MaxItemId = 45

            Me.NtsBar1.BarName = "tlbMain"
            Me.NtsBar1.DockCol = 0
            Me.NtsBar1.DockRow = 0
            Me.NtsBar1.FloatSize = New System.Drawing.Size(60, 22)
            ' The bar has one top-level link, the Allegati drop-down, and every other item is
            ' reached only through it.
            Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAllegati)})

            Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
            Me.NtsBar1.OptionsBar.DisableClose = True
            Me.NtsBar1.OptionsBar.DrawDragBorder = False
            Me.NtsBar1.OptionsBar.UseWholeRow = True
            Me.NtsBar1.Text = "tlbMain"
            ' The bar is created hidden.
            Me.NtsBar1.Visible = False

            Me.NtsBarManager1.EndInit()

        Catch ex As Exception
            Dim strMSGErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#Region "Eventi di grvFile"

    ''' <summary>
    ''' Empty handler that subclasses can override to react when the focused row of grvFile changes.
    ''' </summary>
    Public Overridable Sub grvFile_NTSFocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvFile.NTSFocusedRowChanged
    End Sub

#End Region

    ''' <summary>
    ''' Relies on IstanziaComponentiMenu having already run; if the items are still Nothing, the
    ''' resulting exception goes to GestError instead of propagating.
    ''' </summary>
    Public Overridable Sub VisibilitaMenu()
        Try
            ' The WSS entry follows the AbilitaAllegatoWSS option, and "0" is passed as the
            ' default for when the option is not set.
            tlbWss.Visible = oMenu.GetSettingBus("OPZIONI", ".", ".", "AbilitaAllegatoWSS", "0", ".", "0")

            ' For users of type "G" or "E", hiding tlbAllegati removes the whole drop-down. File,
            ' Web and WSS are left unchanged here, but they can only be reached through that
            ' drop-down.
            If oApp.User.SocialUser = "G" OrElse oApp.User.SocialUser = "E" Then
                tlbAllegati.Visible = False
                tlbClienti.Visible = False
                tlbArticoli.Visible = False
                tlbOfferte.Visible = False
                tlbOrdini.Visible = False
                tlbDocumenti.Visible = False
            End If

        Catch ex As Exception
            Dim strMSGErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
