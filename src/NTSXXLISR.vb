' Shows one list as a tile, with its description from the first TABSULI row and its member count
' from the SURELAZ rows, all loaded through an entity object. NTSSetParam must run first: it
' creates and initializes the entity, stores the call parameters, takes the list id from dPar1 and
' fills the tile through AggiornaInterfaccia. Every control in the tile shares the same mouse and
' drag handlers, so the whole tile can be dragged and also accepts dropped NTSXXUSER controls,
' whose operator is added to the list. A right click selects the tile and opens a context menu
' whose entries depend on the caller name. The owner learns of changes through the AggiornaListe,
' ListaSelezionata and RimuoviLista events.
Imports System
Imports System.Data
Imports System.Math
Imports System.Data.SqlClient


Imports BEngine.Costanti
Imports BEngine.MagicNumber
Imports BEngine.Parametri
Imports BEngine.Procedure

Imports BasicFrame.WinForms
Imports BasicFunctions.ExpressionEvaluator.Expression
Imports BasicFunctions.ExpressionEvaluator.Resolver
Imports BasicReport


Partial Public Class NTSXXLISR
    Inherits NTSUserControl

    ''' <summary>
    ''' Entity created in NTSSetParam by NTSIstanziaDll; every data read and write of the control
    ''' goes through it, so it must exist before loading, drops, rename or delete run.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI 'BEXXSOCI.CLEXXSOCI
    Public oCallParams As CLE__CLDP
    Public oParent As FRM__CHIL
    ''' <summary>
    ''' Caller name passed to NTSSetParam; CreaMenuPop compares it with "BNXXNEWT" to choose the
    ''' menu entries.
    ''' </summary>
    Public strChiamante As String
    ''' <summary>
    ''' Filled by GetListaData or GetNoListaData; AggiornaInterfaccia reads its TABSULI and SURELAZ
    ''' tables.
    ''' </summary>
    Public dsLista As DataSet
    ''' <summary>
    ''' List id from dPar1: a positive value is a stored list, -1 is the no-list view, and any other
    ''' value makes AggiornaInterfaccia dispose the control. Rename is skipped for -1.
    ''' </summary>
    Public lLista As Integer
    ''' <summary>
    ''' True from the start of a drag until the left button is released, so one press starts at most
    ''' one drag.
    ''' </summary>
    Public bInDragDrop As Boolean
    ''' <summary>
    ''' True only while CreaMenuPop sets up and shows the menu; its Finally block resets it.
    ''' </summary>
    Public bInCreaMenu As Boolean

    Public Sub New()
        InitializeComponent()
        ' Walks the whole control tree so every child sends its mouse and drag events to the same
        ' handlers, making the whole tile one drag source and drop target.
        AgganciaEventi(Me)
        ' Clicks in the name editor, which is only shown while renaming, thus neither reselect the
        ' tile nor open the menu.
        RemoveHandler edNomeLista.MouseDown, AddressOf NTSXXLISR_MouseDown
    End Sub

    ''' <summary>
    ''' Relays events raised by the entity, hooked in NTSSetParam, to the parent form; any exception
    ''' is logged instead of escaping.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' If creating or initializing the entity fails, the method returns before InitControls and
    ''' AggiornaInterfaccia, so the tile stays empty and no list is loaded.
    ''' </summary>
    Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            ' The parent form is used below for its script and remoting settings, so the control
            ' must already sit on a FRM__CHIL form.
            oParent = Me.FindForm()
            strChiamante = ChildChiamante

            lbBack.BackColor = oMenu.oSocialColorBack
            lbLista.BackColor = oMenu.oSocialColorBack
            lbMembri.BackColor = oMenu.oSocialColorBack
            lbNMembri.BackColor = oMenu.oSocialColorBack
            imgLista.BackColor = oMenu.oSocialColorBack
            lbBack.ForeColor = oMenu.oSocialColorText
            lbLista.ForeColor = oMenu.oSocialColorText
            lbMembri.ForeColor = oMenu.oSocialColorText
            lbNMembri.ForeColor = oMenu.oSocialColorText

            Dim strErrore As String
            strErrore = ""

            Dim obj
            obj = Nothing
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", obj, strErrore) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strErrore))
                Exit Sub
            End If
            oCleSoci = obj

            ' The remoting choice for "BNXXSOCI" is stored on the parent and passed into Init
            ' together with the parent's server and port.
            oParent.bRemoting = Menu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then
                Exit Sub
            End If

            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            oCallParams = Param
            InitControls()

            ' For example dPar1 = 7 loads list 7, and dPar1 = -1 loads the no-list data.
            lLista = NTSCInt(oCallParams.dPar1)
            AggiornaInterfaccia()
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs from NTSSetParam before the data load, so the editor is set up before
    ''' AggiornaInterfaccia hides it.
    ''' </summary>
    Overridable Sub InitControls()
        Try
            edNomeLista.NTSSetParam(oMenu, oApp.Tr(Me, 129811125627455642, "Nome Lista"), 50)

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dsLista and redraws the tile; it runs at setup, after a drop and after a saved
    ''' rename. A failed load, or an id that is neither positive nor -1, disposes the control and
    ''' returns False. On success it also leaves rename mode by hiding the editor and showing the
    ''' label.
    ''' </summary>
    Overridable Function AggiornaInterfaccia() As Boolean
        Try
            If lLista > 0 Then
                If Not oCleSoci.GetListaData(lLista, dsLista) Then
                    Me.Dispose()
                    Return False
                End If
            ElseIf lLista = -1 Then 'No lista
                If Not oCleSoci.GetNoListaData(dsLista) Then
                    Me.Dispose()
                    Return False
                End If
            Else
                Me.Dispose()
                Return False
            End If

            edNomeLista.Visible = False
            lbLista.Visible = True
            ' Only the first TABSULI row is read; if the load returns no rows there, the index
            ' raises and the error is logged.
            lbLista.Text = NTSCStr(dsLista.Tables("TABSULI").Rows(0).Item("tb_dessuli"))
            ' Member count is the number of SURELAZ rows; for example, three rows show "3".
            lbNMembri.Text = NTSCStr(dsLista.Tables("SURELAZ").Rows.Count)

            Return True

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Recursive and depth first: sets AllowDrop and the five handlers on the given control, then
    ''' on each of its children. The constructor calls it once on the tile itself.
    ''' </summary>
    Overridable Function AgganciaEventi(ByVal oControl As Control) As Boolean
        Try
            oControl.AllowDrop = True

            AddHandler oControl.DragDrop, AddressOf NTSXXLISR_DragDrop
            AddHandler oControl.DragEnter, AddressOf NTSXXLISR_DragEnter
            AddHandler oControl.MouseDown, AddressOf NTSXXLISR_MouseDown
            AddHandler oControl.MouseUp, AddressOf NTSXXLISR_MouseUp
            AddHandler oControl.MouseMove, AddressOf NTSXXLISR_MouseMove

            For i = 0 To oControl.Controls.Count - 1
                AgganciaEventi(oControl.Controls(i))
            Next

            Return True

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Raised after a drop adds a user and after a list is deleted, so the owner can refresh its
    ''' lists.
    ''' </summary>
    Public Event AggiornaListe As NTSEventHandler


    'INTERVENTI di MENU
    Public Event ListaSelezionata As NTSEventHandler
    ''' <summary>
    ''' Raised by tlbRimuovi right after the tile disposes itself.
    ''' </summary>
    Public Event RimuoviLista As NTSEventHandler

    ''' <summary>
    ''' One popup per tile; NTSMenu swaps in the bar sub-item whose entries it shows.
    ''' </summary>
    Public mnuOption As New NTSPopupMenu

    ''' <summary>
    ''' Setting the item also copies its bar Manager onto the popup, or clears the Manager for
    ''' Nothing, and names the popup "NTSMenu" if it has no name yet.
    ''' </summary>
    Property NTSMenu() As NTSBarSubItem
        Get
            Return mnuOption.NTSSubMenuItem
        End Get
        Set(ByVal value As NTSBarSubItem)
            mnuOption.NTSSubMenuItem = value
            If value Is Nothing Then
                mnuOption.Manager = Nothing
            Else
                mnuOption.Manager = value.Manager
            End If
            If mnuOption.Name = "" Then
                mnuOption.Name = "NTSMenu"
            End If
        End Set
    End Property


    ''' <summary>
    ''' The given sub-item becomes the popup content, shown at the cursor's current screen position.
    ''' </summary>
    Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        NTSMenu = tlbToolbar
        If Not mnuOption Is Nothing Then
            mnuOption.ShowPopup(New Point(Cursor.Position.X, Cursor.Position.Y))
        End If
    End Sub

    ''' <summary>
    ''' On a left-button move the tile drags itself as the payload, allowing Move or Link.
    ''' </summary>
    Overridable Sub NTSXXLISR_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' bInDragDrop makes one mouse press start at most one DoDragDrop, and it is cleared
            ' once the button is released. No drag starts while the editor is visible, so text
            ' can be selected with the mouse.
            If Not bInDragDrop AndAlso e.Button = Windows.Forms.MouseButtons.Left AndAlso Not edNomeLista.Visible Then
                bInDragDrop = True
                DoDragDrop(Me, DragDropEffects.Move Or DragDropEffects.Link)
                ' DoDragDrop blocks until the drag ends; the flag stays True only while the left
                ' button is still held, so the same press cannot start a second drag.
                bInDragDrop = ((Control.MouseButtons And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left)
            End If
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Releasing the button clears the flag so the next press can drag again.
    ''' </summary>
    Overridable Sub NTSXXLISR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            bInDragDrop = False
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only NTSXXUSER payloads get the Link effect; anything else, including a dragged list tile,
    ''' is refused.
    ''' </summary>
    Overridable Sub NTSXXLISR_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            If e.Data.GetDataPresent(GetType(NTSXXUSER)) Then
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the dropped user, identified by og_coperat in the first ORGANIG row, to this list,
    ''' reloads the tile so the member count updates, then tells the owner.
    ''' </summary>
    Overridable Sub NTSXXLISR_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            If e.Data.GetDataPresent(GetType(NTSXXUSER)) Then
                Dim oXXUser As NTSXXUSER

                oXXUser = e.Data.GetData(GetType(NTSXXUSER))

                oCleSoci.AddUser(lLista, NTSCStr(oXXUser.dsUser.Tables("ORGANIG").Rows(0).Item("og_coperat")))

                AggiornaInterfaccia()

                RaiseEvent AggiornaListe(Me, New NTSEventArgs("", ""))

            End If
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Any press selects the tile; a right press also opens the context menu.
    ''' </summary>
    Overridable Sub NTSXXLISR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            SetSelected(False)
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CreaMenuPop()
            End If
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the edited name. Only after a successful save is the handler detached and the tile
    ''' reloaded, which hides the editor; if the save fails, the editor stays open with the handler
    ''' attached.
    ''' </summary>
    Overridable Sub edNomeLista_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If oCleSoci.SalvaLista(lLista, edNomeLista.Text) Then
                RemoveHandler edNomeLista.Validated, AddressOf edNomeLista_Validated
                AggiornaInterfaccia()
            End If

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the name starts a rename, like the rename menu entry.
    ''' </summary>
    Overridable Sub lbLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Editable()
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Overridable Sub tlbModificaNome_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbModificaNome.ItemClick
        Try
            Editable()

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Overridable Sub tlbCancellaLista_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancellaLista.ItemClick
        Try
            Cancella()

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only takes the tile out of view; unlike tlbCancellaLista, nothing is deleted through the
    ''' entity.
    ''' </summary>
    Overridable Sub tlbRimuovi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRimuovi.ItemClick
        Try
            Me.Dispose()
            RaiseEvent RimuoviLista(Me, New NTSEventArgs("", ""))
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only stored lists, when lLista is above 0, and returns True without acting for other
    ''' ids. StopEdit detaches the Validated handler before hiding the editor, so hiding it cannot
    ''' save a name for the list being deleted.
    ''' </summary>
    Overridable Function Cancella() As Boolean
        Try
            If lLista > 0 Then
                StopEdit()
                If Not oCleSoci.CancellaLista(lLista) Then
                    Return False
                End If
                RaiseEvent AggiornaListe(Me, New NTSEventArgs("", ""))
            End If

            Return True
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Enters rename mode: copies the label text into the editor, attaches the Validated handler
    ''' and shows the editor, so leaving the editor saves through edNomeLista_Validated. The -1 view
    ''' cannot be renamed.
    ''' </summary>
    Overridable Function Editable() As Boolean
        Try
            If lLista < 0 Then Return True

            lbLista.Visible = False
            edNomeLista.Text = lbLista.Text
            AddHandler edNomeLista.Validated, AddressOf edNomeLista_Validated
            edNomeLista.Visible = True
            Return True
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Leaves rename mode without saving; the handler is detached before the editor is hidden.
    ''' </summary>
    Overridable Function StopEdit() As Boolean
        Try
            If lLista < 0 Then Return True
            RemoveHandler edNomeLista.Validated, AddressOf edNomeLista_Validated
            edNomeLista.Visible = False
            lbLista.Visible = True
            Return True
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' False paints the five parts with the fixed selection colour (ARGB 255, 100, 111, 150) and
    ''' raises ListaSelezionata with "S"; True restores the oMenu background colour and raises
    ''' nothing. Every call in this file passes False.
    ''' </summary>
    Overridable Function SetSelected(ByVal bForceDeSelect As Boolean) As Boolean
        Try
            If bForceDeSelect Then
                lbBack.BackColor = oMenu.oSocialColorBack
                lbLista.BackColor = oMenu.oSocialColorBack
                lbMembri.BackColor = oMenu.oSocialColorBack
                lbNMembri.BackColor = oMenu.oSocialColorBack
                imgLista.BackColor = oMenu.oSocialColorBack
            Else
                lbBack.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
                lbLista.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
                lbMembri.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
                lbNMembri.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
                imgLista.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
                RaiseEvent ListaSelezionata(Me, New NTSEventArgs("S", ""))
            End If

            Return True
        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' For "BNXXNEWT" only the remove entry shows, for any id; any other caller gets rename and
    ''' delete, with the menu opened only for stored lists, so the -1 view gets no menu there.
    ''' </summary>
    Overridable Function CreaMenuPop() As Boolean
        Dim dt As New DataTable
        Try
            Try
                bInCreaMenu = True
                Select Case strChiamante
                    Case "BNXXNEWT"
                        tlbCancellaLista.Visible = False
                        tlbModificaNome.Visible = False
                        tlbRimuovi.Visible = True
                        NTSShowContextMenuFile(tlbLista)
                    Case Else
                        tlbCancellaLista.Visible = True
                        tlbModificaNome.Visible = True
                        tlbRimuovi.Visible = False
                        If lLista > 0 Then
                            NTSShowContextMenuFile(tlbLista)
                        End If
                End Select

                Return True
            Catch ex As Exception
                Dim strRet As String
                strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try
        Finally
            bInCreaMenu = False
        End Try
    End Function

    ''' <summary>
    ''' Clicks on the background, the members caption and the name all select the tile.
    ''' </summary>
    Overridable Sub lbBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbBack.Click
        Try
            SetSelected(False)

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Overridable Sub lbMembri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbMembri.Click
        Try
            SetSelected(False)

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Overridable Sub lbLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbLista.Click
        Try
            SetSelected(False)

        Catch ex As Exception
            Dim strRet As String
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
