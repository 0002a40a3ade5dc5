' Shows one attached file as a small tile with a label and a picture, backed by a CLEXXSOCI entity
' that opens and copies the file. NTSSetParam must run first. It stores the menu, app and call
' parameters, then runs IstanziaBE either inline or on a background thread. IstanziaBE creates the
' entity, works out strId and strFile (copying a new file under the social files folder) and calls
' AggiornaDati to fill the label and picture through Invoke. Mouse handlers hooked onto the
' control and all its children drive selection, an image preview form, drag-out and a lazily built
' right-click menu that opens, saves a copy of or removes the file.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO

Partial Public Class NTSXXFILE
    Inherits NTSUserControl

    ''' <summary>
    ''' Delegate shapes used with Control.Invoke so that IstanziaBE, which may run on a worker
    ''' thread, updates the label and picture on the UI thread.
    ''' </summary>
    Delegate Sub DelegateSetControlText(ByVal oControl As Control, ByVal strTesto As String)
    Delegate Sub DelegateSetControlIcon(ByVal imControl As NTSPictureBox, ByVal strFileName As String)

    '---- Property standard del controllo
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Call parameters as used here: strPar1 is the file name or source path, strPar2 an existing
    ''' id (empty means a new one), bPar1 and bPar2 disable selection and removal, and bPar5 runs
    ''' IstanziaBE synchronously.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    Public oParent As FRM__CHIL
    Public strChiamante As String
    Public bInDragDrop As Boolean
    Public strFile As String
    Public strId As String
    ''' <summary>
    ''' strId &amp; "\" &amp; strFile, the file's path relative to the social files folder; every
    ''' open, save, icon and preview call builds its full path from this value.
    ''' </summary>
    Public strFileAndID As String
    Public mnuOption As NTSPopupMenu = New NTSPopupMenu()
    Public bNoSelect As Boolean
    Public bNoRemove As Boolean
    ''' <summary>
    ''' Background thread running IstanziaBE; it is set only when bPar5 is False, and
    ''' NTSXXFILE_Disposed aborts it.
    ''' </summary>
    Public oIstanza As Thread

    Public Event FileSelezionato As NTSEventHandler
    Public Event Rimosso As NTSEventHandler

    Public oSetControlText As DelegateSetControlText
    Public oSetControlIcon As DelegateSetControlIcon

    Public frmImag As BNXXIMAG
    ''' <summary>
    ''' Screen cursor position at the moment the preview form was opened; MouseMove closes the
    ''' preview once the cursor leaves this point by more than one pixel.
    ''' </summary>
    Public lStartX As Integer
    Public lStartY As Integer

    ''' <summary>
    ''' Win32 imports: ExtractAssociatedIcon returns an icon handle that the caller owns and must
    ''' free with DestroyIcon.
    ''' </summary>
    Public Declare Auto Function ExtractAssociatedIcon Lib "shell32" (ByVal hInst As IntPtr, ByVal _
                                              lpIconPath As String, ByRef lpiIcon As Integer) As IntPtr
    Public Declare Auto Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean


    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the label and picture already exist and get the same
        ' mouse and drag handlers as the control itself.
        AgganciaEventi(Me)

    End Sub

    ''' <summary>
    ''' Forwards the entity's RemoteEvent to the parent form; e is ByRef, so any change the form
    ''' makes to it is seen by the raising entity.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    '============================================================================
    ' Creazione Istanza menu comune (di tipo CLE_MENU)
    '============================================================================
    Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, _
                                        ByVal NomeCampo As String, _
                                        ByVal ChildChiamante As String, _
                                        ByRef Param As CLE__CLDP)
        Try


            ' Requires the control to already sit on an FRM__CHIL form, since oParent comes from
            ' FindForm and IstanziaBE later uses its remoting settings and script.
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            oParent = CType(Me.FindForm(), FRM__CHIL)
            strChiamante = ChildChiamante
            oCallParams = Param
            lbFile.BackColor = oMenu.oSocialColorBack
            lbFile.ForeColor = oMenu.oSocialColorText
            imgFile.BackColor = oMenu.oSocialColorBack

            ' Synchronous creation blocks the caller until the entity is ready. Otherwise the work
            ' moves to a thread, and the Disposed hook ensures that thread is aborted if the
            ' control goes away first.
            If oCallParams.bPar5 = True Then
                IstanziaBE()
            Else
                AddHandler Me.Disposed, AddressOf NTSXXFILE_Disposed
                oIstanza = New Thread(AddressOf IstanziaBE)
                oIstanza.Start()
            End If

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub IstanziaBE()
        Dim Errore As String = ""
        Dim CleTemp As Object = Nothing
        Try

            ' Loads the entity by assembly and class name; on failure the error is shown and the
            ' method stops, leaving oCleSoci and the Invoke delegates unset.
            If CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", CleTemp, Errore) = False Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & Errore))
                Exit Sub
            End If
            oCleSoci = CleTemp
            ' The remoting flag is stored on the parent form and then passed, with its server and
            ' port, into Init.
            oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            If oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) = False Then
                Exit Sub
            End If
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            bNoSelect = oCallParams.bPar1
            bNoRemove = oCallParams.bPar2

            ' With no id supplied the file is new: strId must be assigned before ElaboraFile,
            ' because ElaboraFile builds the target folder from it.
            If oCallParams.strPar2 = "" Then
                'Creo id e copio file  

                strId = CLN__STD.NTSCStr(Now().Millisecond & Now().Second & Now().Minute & Now.Day * Now().Month * (Now.Year - 2000))
                strFile = ElaboraFile(oCallParams.strPar1)
                strFileAndID = strId & "\" & strFile
            Else
                'le informazioni sono in funzione
                strId = oCallParams.strPar2
                strFile = oCallParams.strPar1
                strFileAndID = strId & "\" & strFile
            End If
            ' The delegates must exist before AggiornaDati, which passes them to Invoke.
            oSetControlText = AddressOf SetControlText
            oSetControlIcon = AddressOf SetControlIcon
            AggiornaDati()
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a path into folder and name and, when a folder is present, copies the file into the
    ''' social files folder under strId. It returns the bare name, or "" if the copy or any other
    ''' step fails.
    ''' </summary>
    Public Overridable Function ElaboraFile(ByVal strFile As String) As String
        Dim strFileNuovo As String = ""
        Dim strDir As String = ""
        Try
            Dim i As Integer
            Dim lPunti As Integer

            ' Finds the 1-based position of the last "\" or "/". For "C:\docs\a.pdf" that is 8,
            ' giving name "a.pdf" and folder "C:\docs\"; with no separator lPunti stays 0.
            For i = 1 To Len(strFile)
                If Mid(strFile, i, 1) = "\" Or Mid(strFile, i, 1) = "/" Then
                    lPunti = i
                End If
            Next i
            If lPunti > 0 Then
                'Parametro con dentro il path
                strFileNuovo = Mid(strFile, lPunti + 1)
                strDir = Left(strFile, lPunti)
            Else
                'Parametro senza path
                strFileNuovo = strFile
            End If
            If strDir.Length > 0 Then
                'Verifico che le cartelle esistano
                If UCase(strDir) <> UCase(oMenu.getSocialFilesDir() & strId) Then
                    If Directory.Exists(oMenu.getSocialFilesDir() & strId) = False Then
                        Directory.CreateDirectory(oMenu.getSocialFilesDir() & strId)
                    End If
                    'Copio il nuovo file
                    If File.Exists(oMenu.getSocialFilesDir() & strId & "\" & strFileNuovo) = False Then
                        Try
                            FileCopy(strFile, oMenu.getSocialFilesDir() & strId & "\" & strFileNuovo)
                        Catch ex As Exception
                            Return ""
                        End Try
                    End If
                End If

                ' Marks the stored copy read-only; this also runs when the source was already in
                ' the target folder.
                File.SetAttributes(oMenu.getSocialFilesDir() & strId & "\" & strFileNuovo, FileAttributes.ReadOnly)

            End If

            Return strFileNuovo
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Refreshes the label and picture from strFile, marshalling both through Invoke so it can be
    ''' called from the worker thread. It returns True, or False if an exception is logged.
    ''' </summary>
    Public Overridable Function AggiornaDati() As Boolean
        Dim strTextControl As String = ""
        Try


            strTextControl = strFile
            ' Long names are shortened to their first 28 characters plus "...", so a 40-character
            ' name shows as 31 characters.
            If strTextControl.Length > 30 Then
                strTextControl = strTextControl.Substring(0, 28) & "..."
            End If
            Invoke(Me.oSetControlText, New Object() {Me.lbFile, strTextControl})

            Invoke(Me.oSetControlIcon, New Object() {Me.imgFile, strFile})

            Return True

        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' Decides by the text after the last dot, compared in lower case: "photo.JPG" gives "jpg" and
    ''' True, while "README" has no dot, so the whole name is checked and gives False. A Nothing
    ''' name throws, is logged and yields False.
    ''' </summary>
    Public Overridable Function IsImage(ByVal strFile As String) As Boolean
        Try
            Dim aRitorno() As String = strFile.Split("."c)
            If aRitorno.Length = 0 Then
                Return False
            End If
            Select Case aRitorno(aRitorno.Length - 1).ToLower()
                Case "jpg", "jpeg", "gif", "png", "bmp"
                    Return True
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub SetControlText(ByVal oControl As Control, ByVal strTesto As String)
        Try
            oControl.Text = strTesto

        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The file type is judged from the strFile field, and the image is loaded from the social
    ''' files folder plus strFileAndID, so the strFileName argument does not affect the result.
    ''' </summary>
    Public Overridable Sub SetControlIcon(ByVal imControl As NTSPictureBox, ByVal strFileName As String)
        Dim oBitmap As Bitmap = Nothing
        Try
            If IsImage(strFile) = True Then
                ' Backslashes in the stored path are swapped for the platform's directory
                ' separator before loading.
                oBitmap = New Bitmap((oMenu.getSocialFilesDir() & strFileAndID).Replace("\", IO.Path.DirectorySeparatorChar))

                ' Landscape images are scaled to width 56 and portrait or square ones to height
                ' 60, keeping the aspect ratio. For example, 800x600 gives 56x42 and 600x800 gives
                ' 45x60.
                If oBitmap.Width > oBitmap.Height Then
                    oBitmap = New Bitmap(oBitmap.GetThumbnailImage(56, CLN__STD.NTSCInt(56 / oBitmap.Width * oBitmap.Height), Nothing, Nothing))
                Else
                    oBitmap = New Bitmap(oBitmap.GetThumbnailImage(CLN__STD.NTSCInt(60 / oBitmap.Height * oBitmap.Width), 60, Nothing, Nothing))

                End If


            Else
                Try

                    ' Non-image files show the icon associated with them in the shell. If that
                    ' fails the error is ignored and the picture keeps its previous image. The
                    ' bitmap is a copy, so the shell's icon handle is released at once.
                    Dim hIcon As IntPtr = ExtractAssociatedIcon(Me.Handle, oMenu.getSocialFilesDir() & strFileAndID, 0)
                    oBitmap = System.Drawing.Icon.FromHandle(hIcon).ToBitmap()
                    DestroyIcon(hIcon)

                Catch ex As Exception
                End Try

            End If

            ' The picture is replaced only when a bitmap was produced.
            If oBitmap IsNot Nothing Then
                imControl.Image = oBitmap
            End If
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub



    ''' <summary>
    ''' Recursively enables dropping and hooks the double-click, drag and mouse handlers on a
    ''' control and every child it has at call time. Clicks on the label or picture then behave like
    ''' clicks on the tile.
    ''' </summary>
    Public Overridable Function AgganciaEventi(ByVal oControl As Control) As Boolean
        Try


            oControl.AllowDrop = True
            AddHandler oControl.DoubleClick, AddressOf NTSXXFILE_DoubleClick
            AddHandler oControl.DragEnter, AddressOf NTSXXFILE_DragEnter
            AddHandler oControl.MouseDown, AddressOf NTSXXFILE_MouseDown
            AddHandler oControl.MouseUp, AddressOf NTSXXFILE_MouseUp
            AddHandler oControl.MouseMove, AddressOf NTSXXFILE_MouseMove


            For i As Integer = 0 To oControl.Controls.Count - 1

                AgganciaEventi(oControl.Controls(i))

            Next i
            Return True


        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function


    Public Property NTSMenu() As NTSBarSubItem
        Get
            ' The popup's sub-item is the menu content; the setter also adopts that item's bar
            ' manager, or clears it when given Nothing.
            Return Me.mnuOption.NTSSubMenuItem

        End Get

        Set(ByVal value As NTSBarSubItem)
            'Assegnazione al manager
            Me.mnuOption.NTSSubMenuItem = value
            If value IsNot Nothing Then

                Me.mnuOption.Manager = value.Manager

            Else
                Me.mnuOption.Manager = Nothing
            End If

            ' Gives the popup a default name only when none has been set.
            If Me.mnuOption.Name = "" Then
                Me.mnuOption.Name = "NTSMenu"
            End If

        End Set
    End Property

    Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        'Associa il menu ed espone i campi aggiuntivi
        Me.NTSMenu = tlbToolbar

        If Me.mnuOption IsNot Nothing Then
            ' Shows the popup at the current screen position of the mouse cursor.
            Me.mnuOption.ShowPopup(New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y))
        End If

    End Sub

    Public Overridable Sub NTSXXFILE_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Double-click reuses the Apri menu action to open the file.
            tlbApri_ItemClick(Me, Nothing)

        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub NTSXXFILE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            ' Any button press selects the tile (False means do not force deselection). The left
            ' button then opens the image preview and the right button builds and shows the
            ' context menu.
            SetSelected(False)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                NTSXXFILE_MouseHover(Me, Nothing)
            End If
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CreaMenuPop()
            End If
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub NTSXXFILE_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            ' Closes the preview as soon as the cursor moves more than one pixel on either axis
            ' from where the preview was opened.
            If Not frmImag Is Nothing Then

                If Math.Abs(lStartX - System.Windows.Forms.Cursor.Position.X) > 1 Or Math.Abs(lStartY - System.Windows.Forms.Cursor.Position.Y) > 1 Then
                    frmImag.Hide()
                    frmImag.Dispose()
                    frmImag = Nothing
                End If

            End If
            ' bInDragDrop stops a new drag from starting on every move while the button is held.
            ' It is cleared once the button is released.
            If bInDragDrop = False AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                bInDragDrop = True
                DoDragDrop(Me, DragDropEffects.Move Or DragDropEffects.Link)
                ' DoDragDrop blocks until the drag ends; the flag then stays set only while the
                ' left button is still held, so a new drag needs a fresh press.
                bInDragDrop = ((Control.MouseButtons And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left)
            End If
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub NTSXXFILE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            bInDragDrop = False

        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub NTSXXFILE_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' Refuses every drop onto the tile, so it can be a drag source but never a target.
            e.Effect = DragDropEffects.None
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbApri_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick


        Try
            ' Opens the file through the entity, using the folder value strSocialFileDirValue plus
            ' strFileAndID.
            oCleSoci.AvviaFile(oMenu.strSocialFileDirValue & strFileAndID)
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbSalva_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSalva.ItemClick
        Try

            ' The dialog starts on the stored name. When that name has a dot, its last segment
            ' becomes the default extension, so "report.final.pdf" gives "pdf".
            fdSalva.FileName = strFile

            Dim aRitorno() As String = fdSalva.FileName.Split("."c)

            fdSalva.CheckFileExists = False
            fdSalva.OverwritePrompt = False
            fdSalva.CheckPathExists = False
            If aRitorno.Length > 1 Then
                fdSalva.DefaultExt = aRitorno(aRitorno.Length - 1)
                fdSalva.AddExtension = True
            End If
            fdSalva.oMenu = oMenu

            ' Cancelling the dialog copies nothing.
            If fdSalva.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' The copy is made by the entity from the stored file to the chosen path.
            oCleSoci.CopiaFile(oMenu.getSocialFilesDir() & strFileAndID, fdSalva.FileName)
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbRimuovi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRimuovi.ItemClick

        Try
            ' Disposing first fires NTSXXFILE_Disposed, when it was hooked, to abort the creation
            ' thread; Rimosso is then raised with the control already disposed.
            Me.Dispose()

            RaiseEvent Rimosso(Me, New NTSEventArgs("", ""))
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True without any change when selection is disabled. Forced deselection restores the
    ''' social back colour; otherwise the tile gets a fixed highlight colour, is refreshed and
    ''' raises FileSelezionato.
    ''' </summary>
    Public Overridable Function SetSelected(ByVal bForceDeSelect As Boolean) As Boolean
        Try


            If bNoSelect = True Then Return True

            If bForceDeSelect = True Then
                lbFile.BackColor = oMenu.oSocialColorBack
                imgFile.BackColor = oMenu.oSocialColorBack
            Else

                lbFile.BackColor = Color.FromArgb(255, 100, 111, 150)
                imgFile.BackColor = Color.FromArgb(255, 100, 111, 150)
                AggiornaDati()
                RaiseEvent FileSelezionato(Me, New NTSEventArgs("", ""))
            End If
            Return True

        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Function

    ''' <summary>
    ''' Stops a still-running IstanziaBE thread; any error here is ignored.
    ''' </summary>
    Public Overridable Sub NTSXXFILE_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            If Not oIstanza Is Nothing Then
                oIstanza.Abort()
                oIstanza = Nothing
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Called both on label hover and on a left mouse press; only image files get a preview.
    ''' </summary>
    Public Overridable Sub NTSXXFILE_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbFile.MouseHover

        Try


            If IsImage(strFile) = True Then


                ' Only one preview form exists at a time: any previous one is hidden and disposed
                ' before the new one is made.
                If Not frmImag Is Nothing Then
                    frmImag.Hide()
                    frmImag.Dispose()
                    frmImag = Nothing
                End If
                frmImag = New BNXXIMAG()
                frmImag.Init(oApp)
                ' The preview is given the full file path and the screen point at the horizontal
                ' centre of the tile's bottom edge.
                frmImag.SettaImage(oMenu.getSocialFilesDir() & CLN__STD.NTSCStr(strFileAndID), Me.PointToScreen(New Point(CLN__STD.NTSCInt(Me.Width / 2), Me.Height)))

                ' Records where the cursor was, for the movement check in MouseMove.
                lStartX = System.Windows.Forms.Cursor.Position.X
                lStartY = System.Windows.Forms.Cursor.Position.Y
            End If
        Catch ex As Exception


            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub



    Public Overridable Function CreaMenuPop() As Boolean
        Dim oDtElenco As New DataTable
        Try
            InizializzaComponentiMenu()
            ' The Rimuovi item is hidden when removal is disabled; nothing in this class makes it
            ' visible again once hidden.
            If bNoRemove = True Then
                Me.tlbRimuovi.Visible = False
            End If
            NTSShowContextMenuFile(tlbFile)
            Return True
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function


    Public Overridable Sub InizializzaComponentiMenu()
        Try


            ' Builds the menu only once; later calls find tlbFile set and return at once.
            If Not Me.tlbFile Is Nothing Then Exit Sub
            Me.NtsBarManager1 = New NTSBarManager
            Me.NtsBar1 = New NTSBar
            Me.tlbFile = New NTSBarSubItem
            ' Because these items are bound with Handles, assigning new instances moves the
            ' ItemClick handlers onto the new objects.
            Me.tlbApri = New NTSBarButtonItem
            Me.tlbSalva = New NTSBarButtonItem
            Me.tlbRimuovi = New NTSBarButtonItem
            ' BeginInit and EndInit bracket the setup so the manager applies all settings
            ' together.
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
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
            Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbFile, Me.tlbRimuovi, Me.tlbApri, Me.tlbSalva})
            Me.NtsBarManager1.MaxItemId = 36
            '
            'NtsBar1
            '
            Me.NtsBar1.BarName = "tlbMain"
            Me.NtsBar1.DockCol = 0
            Me.NtsBar1.DockRow = 0
            Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFile)})
            Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
            Me.NtsBar1.OptionsBar.DisableClose = True
            Me.NtsBar1.OptionsBar.DrawDragBorder = False
            Me.NtsBar1.OptionsBar.UseWholeRow = True
            Me.NtsBar1.Text = "tlbMain"
            ' The bar itself is hidden; its items are only reached through the popup that
            ' CreaMenuPop shows.
            Me.NtsBar1.Visible = False
            '
            'tlbFile
            '
            Me.tlbFile.Caption = "File"
            Me.tlbFile.Id = 0
            ' The File sub-item holds Apri, Salva and Rimuovi in that order, which is the order
            ' they appear in the popup.
            Me.tlbFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRimuovi)})
            Me.tlbFile.Name = "tlbFile"
            Me.tlbFile.Visible = True
            '
            'tlbApri
            '
            Me.tlbApri.Caption = "Apri"
            Me.tlbApri.Id = 34
            Me.tlbApri.Name = "tlbApri"
            Me.tlbApri.Visible = True
            '
            'tlbSalva
            '
            Me.tlbSalva.Caption = "Salva in locale"
            Me.tlbSalva.Id = 35
            Me.tlbSalva.Name = "tlbSalva"
            Me.tlbSalva.Visible = True
            '
            'tlbRimuovi
            '
            Me.tlbRimuovi.Caption = "Rimuovi"
            Me.tlbRimuovi.Id = 1
            Me.tlbRimuovi.Name = "tlbRimuovi"
            Me.tlbRimuovi.Visible = True
            CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class
