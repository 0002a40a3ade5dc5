' Shows one user's name, company and picture in a small card control and offers a context menu of
' social actions on that user. NTSSetParam reads the call parameters, then runs IstanziaBE either
' directly or on a background thread. IstanziaBE creates or reuses the social entity, hooks its
' remote events and the cross-thread delegates, and calls AggiornaDati. AggiornaDati loads dsUser
' and pushes the text and image onto the labels through Me.Invoke, and only then is the card made
' visible. Mouse and click handlers select the card, start drag and drop, or build the menu
' through CreaMenuPop, which creates the bar items once and shows or hides them based on the
' caller, the relation data in dsUser and the current user's social role. Menu actions call the
' entity and raise AggiornaListe, UserSelezionato or RimuoviUser so the hosting form can refresh.
Partial Public Class NTSXXUSER
  Inherits SytaVan.NTSUserControl

  ''' <summary>
  ''' Name of the calling object. CreaMenuPop compares it with "BNXXNEWT" to choose the reduced
  ''' menu, and tlbNotifiche_ItemClick passes it on as strParam.
  ''' </summary>
  Public strChiamante As String
  ''' <summary>
  ''' Social entity behind every data operation of this card. IstanziaBE either creates it or takes
  ''' it from oCallParams.ctlPar1. While it is still Nothing, AggiornaDati returns True without
  ''' loading anything.
  ''' </summary>
  Public oCleSoci As SytaVan.CLEXXSOCI
  ''' <summary>
  ''' Call parameters from NTSSetParam: strPar1 is the user to show, bPar1 disables selection, bPar5
  ''' forces a synchronous build, and ctlPar1 may carry an entity that already exists.
  ''' </summary>
  Public oCallParams As SytaVan.CLE__CLDP
  ''' <summary>
  ''' Form found through FindForm. It receives forwarded entity events and supplies the remoting
  ''' settings, the script and DittaCorrente for child windows.
  ''' </summary>
  Public oParent As SytaVan.FRM__CHIL
  Public strUser As String 'Nome user da visualizzare
  ''' <summary>
  ''' Filled by GetUserData. The code reads the OPERAT, ANAGRA, TABANAZ, ORGANIG, SURELAZ,
  ''' SURELAZNODITTA and TABSULI tables from it, and several handlers index row 0 directly, so they
  ''' expect a loaded dataset.
  ''' </summary>
  Public dsUser As DataSet 'DataSet contenente le informazioni sull'user
  ''' <summary>
  ''' Set in NTSXXUSER_MouseMove around DoDragDrop and cleared in NTSXXUSER_MouseUp.
  ''' </summary>
  Public bInDragDrop As Boolean 'Segnala che sto facendo un DragDrop

  'Eventi vari che si scatenano col MENu' contestuale
  Public Event AggiornaUser As NTSEventHandler
  ''' <summary>
  ''' Raised after a relation is created, after list membership changes, and after Cancella
  ''' succeeds, so the host can reload its lists.
  ''' </summary>
  Public Event AggiornaListe As NTSEventHandler
  ''' <summary>
  ''' Raised by SetSelected with "S" as its first argument when this card becomes the selected one.
  ''' </summary>
  Public Event UserSelezionato As NTSEventHandler
  ''' <summary>
  ''' Raised by tlbRimuovi_ItemClick after the card has disposed itself.
  ''' </summary>
  Public Event RimuoviUser As NTSEventHandler

  'Link al popup menu
  Public mnuOption As New SytaVan.NTSPopupMenu
  ''' <summary>
  ''' True while CreaMenuPop sets Checked states in code. The CheckedChanged handlers exit early on
  ''' it, so building the menu does not add users to lists or exclude companies. The Finally block
  ''' in CreaMenuPop resets it.
  ''' </summary>
  Public bInCreaMenu As Boolean = False
  'Si deve disabilitare la possibilita' di cambiare colore
  Public bDisableSelection As Boolean = False

  ''' <summary>
  ''' Worker thread that runs IstanziaBE when the build is asynchronous. NTSXXUSER_Disposed aborts
  ''' it.
  ''' </summary>
  Public oIstanza As System.Threading.Thread

  ''' <summary>
  ''' InitializeComponent must run before AgganciaEventi, because AgganciaEventi walks the Controls
  ''' tree that the designer code creates.
  ''' </summary>
  Public Sub New()
    ' The card stays hidden until IstanziaBE has loaded the user and sets it visible through
    ' oSetControlVisible. If loading fails, the card never appears.
    Me.Visible = False
    InitializeComponent()
    AgganciaEventi(Me)
  End Sub

  ''' <summary>
  ''' Handler for oCleSoci.RemoteEvent. It forwards the event to the parent form when there is one
  ''' and passes e on by reference. Without a parent, the event is dropped.
  ''' </summary>
  Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As SytaVan.NTSEventArgs)
    Try
      'Passa i controlli all'eventuale padre
      If Not Me.oParent Is Nothing Then
        oParent.GestisciEventiEntity(sender, e)
      End If
    Catch ex As Exception
      ' GestError logs and reports the exception. Its result is not used, and execution falls
      ' through to the end of the method.
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  'DELEGATE PER SUPPORTARE LE CHIAMATE CROSS-THREAD
  Public oSetControlText As DelegateSetControlText
  ''' <summary>
  ''' IstanziaBE may run on a worker thread, and Windows Forms controls must be changed on the
  ''' thread that created them. Me.Invoke with these delegates runs each update on the UI thread and
  ''' waits until it finishes.
  ''' </summary>
  Public Delegate Sub DelegateSetControlText(ByVal oControl As System.Windows.Forms.Control, ByVal strTesto As String)
  Public oSetControlImage As DelegateSetControlImage
  ''' <summary>
  ''' Used to set imgUser's picture from the image loaded in AggiornaDati.
  ''' </summary>
  Public Delegate Sub DelegateSetControlImage(ByVal imControl As SytaVan.NTSPictureBox, ByVal imImage As System.Drawing.Image)
  Public oSetControlVisible As DelegateSetControlVisible
  ''' <summary>
  ''' Used once, to make the whole card visible at the end of IstanziaBE.
  ''' </summary>
  Public Delegate Sub DelegateSetControlVisible(ByVal oControl As System.Windows.Forms.Control, ByVal bVisible As Boolean)
  Public oControlDispose As DelegateControlDispose
  ''' <summary>
  ''' Takes no arguments. AggiornaDati uses it to dispose the card when the user's data cannot be
  ''' read.
  ''' </summary>
  Public Delegate Sub DelegateControlDispose()

  ''' <summary>
  ''' Entry point that sets up the card. It must run before any other member because oMenu, oApp,
  ''' oCallParams and strUser are all assigned here.
  ''' </summary>
  Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
    Try
      oMenu = Menu
      oApp = oMenu.oApp
      strNomeCampo = NomeCampo
      ' FindForm returns the form that hosts the control, and here it is typed as FRM__CHIL.
      oParent = Me.FindForm
      strChiamante = ChildChiamante

      'Recupera eventuali parametri passati
      oCallParams = Param
      ' strUser drives the data loading, the check against the current user in MouseDown, and the
      ' parameters passed to child windows.
      strUser = oCallParams.strPar1
      bDisableSelection = oCallParams.bPar1

      'Setta il colore..
      Me.lbBack.BackColor = oMenu.oSocialColorBack
      Me.imgUser.BackColor = oMenu.oSocialColorBack
      Me.lbNome.BackColor = oMenu.oSocialColorBack
      Me.lbAzienda.BackColor = oMenu.oSocialColorBack

      ' Impostiamo il testo della label
      Me.lbNome.ForeColor = oMenu.oSocialColorText
      Me.lbAzienda.ForeColor = oMenu.oSocialColorText

      ' When bPar5 or IsBis() is true, the entity is built on the calling thread before this
      ' method returns. Otherwise a worker thread does it. Or does not short-circuit, so IsBis()
      ' is evaluated in both cases.
      If oCallParams.bPar5 Or IsBis() Then
        'Se il parametro 5 è true
        'La ricostruzione dell'entity deve essere fatta in modo sincrono
        IstanziaBE()
      Else
        'Agganciamo l'evento per poter chiudere il thread
        AddHandler Me.Disposed, AddressOf NTSXXUSER_Disposed
        oIstanza = New System.Threading.Thread(AddressOf IstanziaBE)
        oIstanza.Start()
      End If

      ' Here the build above was synchronous, so dsUser is already filled when CreaMenuPop reads
      ' it. NTSShowContextMenuFile skips ShowPopup when IsBis() is true, so the menu is only built
      ' and bound to imgUser.
      If IsBis() Then
        CreaMenuPop()
        imgUser.NTSContextMenu = NTSMenu
      End If

    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Runs either on the UI thread or on oIstanza. The steps are: get the entity, hook its events,
  ''' create the delegates, load the data, show the card. The delegates must exist before
  ''' AggiornaDati, because AggiornaDati invokes them.
  ''' </summary>
  Public Overridable Sub IstanziaBE()
    Dim strDescr As String
    Try
      'Istanzia in modo globale la variabile
      If oCallParams.ctlPar1 Is Nothing Then
        Dim Err As String = "", Obj As Object = Nothing
        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", Obj, Err) Then
          ' After the error box the method exits, so the card stays hidden.
          oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & Err))
          Exit Sub
        End If
        Me.oCleSoci = Obj

        ' The remoting decision is stored on the parent form and then passed, together with its
        ' server and port, to Init below.
        oParent.bRemoting = oMenu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)

        ' If Init fails, the method exits without a message and the card stays invisible.
        If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then Exit Sub
      Else
        Me.oCleSoci = oCallParams.ctlPar1
      End If

      ' AGGANCIAMENTO EVENTI ENTITY
      AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

      ' These delegates are created here rather than in the constructor. AggiornaDati, called just
      ' below, relies on them.
      oSetControlText = New DelegateSetControlText(AddressOf SetControlText)
      oSetControlImage = New DelegateSetControlImage(AddressOf SetControlImage)
      oSetControlVisible = New DelegateSetControlVisible(AddressOf SetControlVisible)
      oControlDispose = New DelegateControlDispose(AddressOf ControlDispose)

      'Valorizza le informazioni inerenti l'UTENTE
      If Not Me.AggiornaDati() Then Exit Sub

      ' On the worker thread, Invoke sends the call to the UI thread. On the UI thread, Invoke
      ' runs it directly.
      Me.Invoke(oSetControlVisible, Me, True)
    Catch ex As Exception
      strDescr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Returns True when there is no entity yet or when the labels were updated. It returns False
  ''' when GetUserData fails, after disposing the card, and also after an exception, because no
  ''' Return runs in that case.
  ''' </summary>
  Public Overridable Function AggiornaDati() As Boolean
    Dim strNome As String = ""
    Dim strAzienda As String = ""
    Dim img As System.Drawing.Image = Nothing
    Try
      ' This happens if, for example, a click arrives before the background thread has assigned
      ' the entity. There is nothing to load, and callers carry on.
      If oCleSoci Is Nothing Then
        AggiornaDati = True
        Exit Function
      End If

      'Recupera i dati di quell'utente
      If Not oCleSoci.GetUserData(strUser, dsUser) Then
        ' Disposing removes the card of a user whose data cannot be read. Invoke is used because
        ' this may run on the worker thread.
        Me.Invoke(oControlDispose)
        Return False
      End If

      ' The display name joins opDescont and opDescont2 with a space and trims it. For example,
      ' "A" and "B" give "A B", and "A" and "" give "A". When both are empty, the single space
      ' trims to "", and opNome is used instead.
      strNome = NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opDescont")) & " " & NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opDescont2"))
      strNome = strNome.Trim
      If Len(strNome) = 0 Then
        strNome = NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opNome")).Trim
      End If

      ' The company name comes from ANAGRA.an_descr1 when that table exists and has rows.
      ' Otherwise it comes from TABANAZ.tb_azrags1, which is then expected to have a row 0.
      If dsUser.Tables.Contains("ANAGRA") AndAlso dsUser.Tables("ANAGRA").Rows.Count > 0 Then
        strAzienda = NTSCStr(dsUser.Tables("ANAGRA").Rows(0).Item("an_descr1"))
      Else
        strAzienda = NTSCStr(dsUser.Tables("TABANAZ").Rows(0).Item("tb_azrags1"))
      End If


      'Recupera eventuali immagini dell'utente
      If Not NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opSuImage")).Trim = "" Then
        If System.IO.File.Exists(oMenu.getImagesDir & "\" & NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opSuImage"))) Then
          img = System.Drawing.Image.FromFile(IO.Path.Combine(oMenu.getImagesDir, NTSCStr(dsUser.Tables("OPERAT").Rows(0).Item("opSuImage"))))
        End If
      End If

      ' The strings are built off the UI thread and applied through the delegates, so AggiornaDati
      ' can be called from either thread.
      Me.Invoke(oSetControlText, lbNome, strNome)
      Me.Invoke(oSetControlText, lbAzienda, strAzienda)
      ' When no image is found, the picture already on imgUser stays as it is.
      If Not img Is Nothing Then
        Me.Invoke(oSetControlImage, imgUser, img)
      End If

      'torna ottimismo
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function

  ''' <summary>
  ''' Target of oSetControlText. It runs on the UI thread through Invoke, and errors are logged, not
  ''' rethrown.
  ''' </summary>
  Public Overridable Sub SetControlText(ByVal oControl As System.Windows.Forms.Control, ByVal strTesto As String)
    Try
      oControl.Text = strTesto
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Target of oSetControlImage. It replaces the picture on the given NTSPictureBox.
  ''' </summary>
  Public Overridable Sub SetControlImage(ByVal imControl As SytaVan.NTSPictureBox, ByVal imImage As System.Drawing.Image)
    Try
      imControl.Image = imImage
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Target of oSetControlVisible. IstanziaBE uses it to show the card once its data is loaded.
  ''' </summary>
  Public Overridable Sub SetControlVisible(ByVal oControl As System.Windows.Forms.Control, ByVal bVisible As Boolean)
    Try
      oControl.Visible = bVisible
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Target of oControlDispose. Exceptions raised while disposing are ignored and not logged.
  ''' </summary>
  Public Overridable Sub ControlDispose()
    Try
      Me.Dispose()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Makes the whole card, including every nested child control, react to drag and mouse events, so
  ''' clicking anywhere on it behaves the same. It returns True when the walk completes, and False
  ''' after a logged exception.
  ''' </summary>
  Public Overridable Function AgganciaEventi(ByVal oControl As System.Windows.Forms.Control) As Boolean
    Dim i As Integer
    Try

      ' AllowDrop lets each control raise DragEnter. NTSXXUSER_DragEnter then refuses every drop,
      ' so the card acts only as a drag source.
      oControl.AllowDrop = True

      AddHandler oControl.DragEnter, AddressOf NTSXXUSER_DragEnter
      AddHandler oControl.MouseDown, AddressOf NTSXXUSER_MouseDown
      AddHandler oControl.MouseUp, AddressOf NTSXXUSER_MouseUp
      AddHandler oControl.MouseMove, AddressOf NTSXXUSER_MouseMove

      ' The recursion visits each nested control once per call. Calling this method a second time
      ' would attach every handler again.
      For i = 0 To oControl.Controls.Count - 1
        AgganciaEventi(oControl.Controls(i))
      Next
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function

  ''' <summary>
  ''' Wraps mnuOption's submenu item. Setting it also copies the item's bar manager, or clears the
  ''' manager for Nothing, so the popup uses the same manager as its items. A blank popup name is
  ''' defaulted.
  ''' </summary>
  Public Property NTSMenu() As NTSBarSubItem
    Get
      Return mnuOption.NTSSubMenuItem
    End Get
    Set(ByVal Value As NTSBarSubItem)
      mnuOption.NTSSubMenuItem = Value
      If Not Value Is Nothing Then
        mnuOption.Manager = Value.Manager
      Else
        mnuOption.Manager = Nothing
      End If
      If mnuOption.Name = "" Then
        mnuOption.Name = "NTSMenu"
      End If
    End Set
  End Property

  ''' <summary>
  ''' Binds the given submenu to mnuOption and opens it at the cursor's screen position, except when
  ''' IsBis() is true.
  ''' </summary>
  Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
    NTSMenu = tlbToolbar

    If Not mnuOption Is Nothing AndAlso Not IsBis() Then
      mnuOption.ShowPopup(New System.Drawing.Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y))
    End If
  End Sub

  Public Overridable Sub NTSXXUSER_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Try
      ' DoDragDrop blocks until the drag ends, and MouseMove keeps firing while the left button is
      ' held. The flag stops a second drag from starting until the button is released.
      If Not bInDragDrop AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
        bInDragDrop = True
        ' The card itself is the drag data, so a drop target receives the whole NTSXXUSER. Move
        ' and Link are the effects it offers.
        Me.DoDragDrop(Me, Windows.Forms.DragDropEffects.Move Or Windows.Forms.DragDropEffects.Link)
        ' Control.MouseButtons reads the live button state. If the drag ended with the left button
        ' released, the flag is cleared here. Otherwise it stays True until NTSXXUSER_MouseUp.
        bInDragDrop = ((Control.MouseButtons And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left)
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub NTSXXUSER_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Try
      bInDragDrop = False
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub NTSXXUSER_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Try
      ' Every drop onto any part of the card is rejected, including dragging one card onto
      ' another.
      e.Effect = Windows.Forms.DragDropEffects.None
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Every mouse press selects the card. A right press also builds and shows the menu, unless the
  ''' card shows the logged-in user, who gets no menu on their own card.
  ''' </summary>
  Public Overridable Sub NTSXXUSER_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Try
      ' False means "do not force deselection": the card is highlighted, its data is reloaded, and
      ' UserSelezionato is raised before any menu is built.
      SetSelected(False)

      'Se sono il tasto destro, e non sono lo user stesso
      If e.Button = Windows.Forms.MouseButtons.Right Then
        If oApp.User.Nome <> strUser Then
          CreaMenuPop()
        End If
      End If

    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Creates the relation by calling AddUser with -1 as the list code, unlike the list items, which
  ''' pass their Tag.
  ''' </summary>
  Public Overridable Sub tlbCreaRelazione_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCreaRelazione.ItemClick
    Try
      'Crea la relazione con l'user
      oCleSoci.AddUser(-1, Me.strUser)

      'Rirenderizza i dati sullo user
      AggiornaDati()

      'LANCIA un'evento x indicare che i dati sul server son cambiati
      RaiseEvent AggiornaListe(Me, New NTSEventArgs("", ""))
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Shared by the twenty list items. Each item's Tag holds the tb_codsuli that CreaMenuPop wrote.
  ''' The item's Checked state after the change decides between AddUser and CancellaDaLista.
  ''' </summary>
  Public Overridable Sub AGGIUNGIALISTA_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles tlbLista1.CheckedChanged, tlbLista2.CheckedChanged, tlbLista3.CheckedChanged, tlbLista4.CheckedChanged, _
      tlbLista5.CheckedChanged, tlbLista6.CheckedChanged, tlbLista7.CheckedChanged, tlbLista8.CheckedChanged, _
      tlbLista9.CheckedChanged, tlbLista10.CheckedChanged, tlbLista11.CheckedChanged, tlbLista12.CheckedChanged, _
      tlbLista13.CheckedChanged, tlbLista14.CheckedChanged, tlbLista15.CheckedChanged, tlbLista16.CheckedChanged, _
      tlbLista17.CheckedChanged, tlbLista18.CheckedChanged, tlbLista19.CheckedChanged, tlbLista20.CheckedChanged
    Try
      ' This skips the changes CreaMenuPop makes while setting up the check marks.
      If bInCreaMenu Then Exit Sub

      If DirectCast(e.Item, NTSBarMenuItem).Checked Then
        'Inserisce nella lista specificata
        oCleSoci.AddUser(NTSCInt(e.Item.Tag), Me.strUser)
      Else
        'Rimuove dalla lista specificata
        oCleSoci.CancellaDaLista(NTSCInt(e.Item.Tag), Me.strUser)
      End If

      'Rirenderizza i dati sullo user
      AggiornaDati()

      'LANCIA un'evento x indicare che i dati sul server son cambiati
      RaiseEvent AggiornaListe(Me, New NTSEventArgs("", ""))
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Shared by the ten designer company items and by any extra items CreaMenuPop adds at run time.
  ''' The item's Caption holds the codditt written by CreaMenuPop. Checked excludes the user from
  ''' that company, and unchecked includes the user again.
  ''' </summary>
  Public Overridable Sub ESCLUDIDITTA_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles tlbDitta1.CheckedChanged, tlbDitta2.CheckedChanged, tlbDitta3.CheckedChanged, tlbDitta4.CheckedChanged, _
      tlbDitta5.CheckedChanged, tlbDitta6.CheckedChanged, tlbDitta7.CheckedChanged, tlbDitta8.CheckedChanged, _
      tlbDitta9.CheckedChanged, tlbDitta10.CheckedChanged
    Try
      ' This skips the Checked values CreaMenuPop sets while filling the submenu.
      If bInCreaMenu Then Exit Sub

      If DirectCast(e.Item, NTSBarMenuItem).Checked Then
        'Esclude la ditta specificata
        oCleSoci.EscludiDitta(Me.strUser, NTSCStr(e.Item.Caption))
      Else
        'Reincludi la ditta
        oCleSoci.IncludiDitta(Me.strUser, NTSCStr(e.Item.Caption))
      End If

      'Eventuali AggiornaListe e simili NON si fanno qua
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Removes the relation through Cancella. Errors are logged in Cancella.
  ''' </summary>
  Public Overridable Sub tlbCancella_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
    Try
      Me.Cancella()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' The card disposes itself first, so RimuoviUser listeners receive a control that is already
  ''' disposed as the sender.
  ''' </summary>
  Public Overridable Sub tlbRimuovi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRimuovi.ItemClick
    Try
      Me.Dispose()
      RaiseEvent RimuoviUser(Me, New NTSEventArgs("", ""))
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes the relation identified by og_coperat in ORGANIG row 0. It returns False when the
  ''' entity refuses or on an exception, and raises AggiornaListe only on success.
  ''' </summary>
  Public Overridable Function Cancella() As Boolean
    Try
      If Not oCleSoci.CancellaUser(NTSCStr(Me.dsUser.Tables("ORGANIG").Rows(0).Item("og_coperat"))) Then
        Return False
      End If

      'LANCIA un'evento x indicare che i dati sul server son cambiati
      RaiseEvent AggiornaListe(Me, New NTSEventArgs("", ""))
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function

  ''' <summary>
  ''' Opens the user card window. It passes the user in strPar1 and builds the title from the fixed
  ''' text plus the name currently shown in lbNome.
  ''' </summary>
  Public Overridable Sub tlbApriScheda_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApriScheda.ItemClick
    Dim Param As New CLE__CLDP
    Try
      Param.strPar1 = strUser

      oMenu.RunChild("SytaVan", "FRMSUUSER", oApp.Tr(Me, 129845890227964143, "Scheda Utente ") + lbNome.Text, oParent.DittaCorrente, "", "BNSUUSER", Param, "", False, True)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' The new-post window receives the recipient user in strPar2, not strPar1.
  ''' </summary>
  Public Overridable Sub tlbNuovoPost_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovoPost.ItemClick
    Dim Param As New CLE__CLDP
    Try
      Param.strPar2 = strUser

      oMenu.RunChild("SytaVan", "FRMXXNEWP", "", oParent.DittaCorrente, "", "BNXXSOCI", Param, "", True, True)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' The activity window receives the user in strPar1 and the caller name "BN__MENU" in strPar2.
  ''' </summary>
  Public Overridable Sub tlbNuovoAppunt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovoAppunt.ItemClick
    Dim Param As New CLE__CLDP
    Try
      Param.strPar1 = strUser
      Param.strPar2 = "BN__MENU"

      oMenu.RunChild("SytaVan", "FRMCRCRA2", oApp.Tr(Me, 128910251869275205, "Gestione Attività"), oParent.DittaCorrente, "", "BNCRCRAC", Param, "", True, True)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Passes the account code an_conto from ANAGRA row 0 as dPar1. CreaMenuPop shows this item only
  ''' when ANAGRA has rows.
  ''' </summary>
  Public Overridable Sub tlbNuovoOrdine_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovoOrdine.ItemClick
    Dim Param As New CLE__CLDP
    Try
      Param.dPar1 = NTSCInt(dsUser.Tables("ANAGRA").Rows(0).Item("an_conto"))
      oMenu.RunChild("SytaVan", "FRMORGSOR", "", oParent.DittaCorrente, "", "BNORGSOR", Param, "", False, False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Same account lookup as tlbNuovoOrdine_ItemClick. Only the window opened is different.
  ''' </summary>
  Public Overridable Sub tlbNuovoDoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovoDoc.ItemClick
    Dim Param As New CLE__CLDP
    Try
      Param.dPar1 = NTSCInt(dsUser.Tables("ANAGRA").Rows(0).Item("an_conto"))
      oMenu.RunChild("SytaVan", "FRMVEBOLL", "", oParent.DittaCorrente, "", "BNVEBOLL", Param, "", False, False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Builds a one-row filter table for the search window. The column defaults fill every field the
  ''' user does not set, including a date range from 1900-01-01 to 2099-12-31.
  ''' </summary>
  Public Overridable Sub tlbCercaPost_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCercaPost.ItemClick
    Dim Param As New CLE__CLDP
    Dim dt As New DataTable
    Try
      'Allestisco un dataset epr far vedere i post e le repliche (se post è II sono repliche...)
      'So che solo il campo Allegati e' testo come carattere, lo inizializzo 0
      dt.Columns.Add("xx_codart", GetType(String))
      dt.Columns.Add("xx_creato", GetType(String))
      dt.Columns.Add("xx_commentato", GetType(String))
      dt.Columns.Add("xx_clie", GetType(Integer))
      dt.Columns.Add("xx_vers", GetType(Integer))
      dt.Columns.Add("xx_num", GetType(Integer))
      dt.Columns.Add("xx_anno", GetType(Integer))
      dt.Columns.Add("xx_serie", GetType(String))
      dt.Columns.Add("xx_nomefile", GetType(String))
      dt.Columns.Add("xx_testo", GetType(String))
      dt.Columns.Add("xx_rtf", GetType(String))
      dt.Columns.Add("xx_datada", GetType(DateTime))
      dt.Columns.Add("xx_allegati", GetType(String))
      dt.Columns.Add("xx_dataa", GetType(DateTime))
      dt.Columns("xx_anno").DefaultValue = Now.Year
      dt.Columns("xx_datada").DefaultValue = New DateTime(1900, 1, 1)
      dt.Columns("xx_dataa").DefaultValue = New DateTime(2099, 12, 31)
      dt.Columns("xx_allegati").DefaultValue = "0"
      dt.Columns("xx_clie").DefaultValue = 0
      dt.Columns("xx_vers").DefaultValue = 0
      dt.Columns("xx_num").DefaultValue = 0
      dt.Columns("xx_anno").DefaultValue = 0
      dt.Columns("xx_serie").DefaultValue = " "
      'Aggiunge una riga al datatable, cosi' mi basta definire solo il contenuto dei vari campi
      dt.Rows.Add()
      'E poi ci metto gli unici dati obbligatori...
      dt.Rows(0).Item("xx_creato") = strUser
      dt.Rows(0).Item("xx_commentato") = strUser
      'Lo passo a una sorta di ricerca che punta direttamente o agli addetti o ai post e riaccende il social
      Param.ctlPar1 = dt
      oMenu.RunChild("SytaVan", "FRMXXVIMP", "", oParent.DittaCorrente, "", "BNXXSOCI", Param, "", False, True)

    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' The notification window needs both the calling object's name and the user whose notifications
  ''' are shown.
  ''' </summary>
  Public Overridable Sub tlbNotifiche_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNotifiche.ItemClick
    Dim Param As New CLE__CLDP
    Try
      'Serve il nome dell'oggetto chiamante
      Param.strParam = strChiamante
      Param.strPar1 = strUser
      oMenu.RunChild("SytaVan", "FRMXXNOTI", "", oParent.DittaCorrente, "", "BNXXSOCI", Param, "", True, True)

    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' When bDisableSelection is set, this returns True and changes nothing. With bForceDeSelect True
  ''' it restores the social background colors. With False it highlights the card, reloads the data
  ''' and raises UserSelezionato. It returns False only after an exception.
  ''' </summary>
  Public Overridable Function SetSelected(ByVal bForceDeSelect As Boolean) As Boolean
    Try
      'Se il framework ha detto che non possiamo cambiare selezione, exit!
      'Smetto di lavorare se non posso lavorare (Chaplin)
      If bDisableSelection Then
        Return True
      End If

      If bForceDeSelect Then
        Me.lbAzienda.BackColor = oMenu.oSocialColorBack
        Me.lbNome.BackColor = oMenu.oSocialColorBack
        Me.lbBack.BackColor = oMenu.oSocialColorBack
        Me.imgUser.BackColor = oMenu.oSocialColorBack
      Else
        ' Fixed opaque highlight color, applied to the same four controls that deselection resets.
        Me.lbAzienda.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
        Me.lbNome.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
        Me.lbBack.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)
        Me.imgUser.BackColor = System.Drawing.Color.FromArgb(255, 100, 111, 150)

        'Carichiamo i dati sull'utente
        AggiornaDati()

        'SEGNALA AI PADRI CHE QUESTO USER E' STATO SELEZIONATO
        RaiseEvent UserSelezionato(Me, New NTSEventArgs("S", ""))
      End If
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function

  ''' <summary>
  ''' Hooked only when IstanziaBE ran on a worker thread. It detaches the image's context menu and
  ''' stops the thread if that thread is still referenced.
  ''' </summary>
  Public Overridable Sub NTSXXUSER_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      'Chiude il thread di istanziazione backgroud
      If Not oIstanza Is Nothing Then
        Me.imgUser.NTSContextMenu = Nothing
        oIstanza.Abort()
        oIstanza = Nothing
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Creates the items if needed, then shows or hides each one for the current caller and user,
  ''' sets the list and company check marks, and opens the popup. It returns True on success and
  ''' False after an exception.
  ''' </summary>
  Public Overridable Function CreaMenuPop() As Boolean
    Dim oDaRestituire As New DataTable
    Try
      ' The bar items are built on the first call only. Every later call reuses them and just
      ' resets their state.
      IstanziaComponentiMenu()

      bInCreaMenu = True

      ' When called from "BNXXNEWT", the menu offers only the user card, notifications and removal
      ' of the card. The relation, list, company and new-item groups are hidden.
      Select Case strChiamante
        Case "BNXXNEWT"
          Me.tlbCreaRelazione.Visible = False
          Me.tlbCancella.Visible = False
          Me.tlbAggiungiALista.Visible = False
          Me.tlbEscludiDitta.Visible = False
          Me.tlbNuovo.Visible = False
          Me.tlbRimuovi.Visible = True

          Me.tlbApriScheda.Visible = True
        Case Else
          Me.tlbRimuovi.Visible = False

          Me.tlbApriScheda.Visible = True
          ' The "Nuovo" submenu needs an existing relation. Orders and documents also need ANAGRA
          ' rows, which their click handlers read.
          If dsUser.Tables.Contains("SURELAZ") AndAlso dsUser.Tables("SURELAZ").Rows.Count > 0 Then
            Me.tlbNuovo.Visible = True
            If Not dsUser.Tables.Contains("ANAGRA") OrElse dsUser.Tables("ANAGRA").Rows.Count = 0 Then
              'Non è possibile inserire ordini, offerte, ecc... x soggetti convertiti
              Me.tlbNuovoPost.Visible = True
              Me.tlbNuovoAppunt.Visible = True
              Me.tlbNuovoDoc.Visible = False
              Me.tlbNuovoOrdine.Visible = False
            Else
              Me.tlbNuovoPost.Visible = True
              Me.tlbNuovoAppunt.Visible = True
              Me.tlbNuovoDoc.Visible = True
              Me.tlbNuovoOrdine.Visible = True
            End If
          Else
            Me.tlbNuovo.Visible = False
          End If

          ' A SURELAZ table with zero rows means no relation, and only "Crea relazione" is
          ' offered. If the SURELAZ table is missing entirely, the Else branch runs as if a
          ' relation existed.
          If dsUser.Tables.Contains("SURELAZ") AndAlso dsUser.Tables("SURELAZ").Rows.Count = 0 Then
            'Non esiste la relazione
            Me.tlbCreaRelazione.Visible = True
            Me.tlbCancella.Visible = False
            Me.tlbEscludiDitta.Visible = False
            Me.tlbCercaPost.Visible = False
          Else
            'Esiste la relazione
            If oApp.User.SocialUser = "I" Then
              'LO USER SOCIALE E' L'ADMIN DEL SISTEMA
              Me.tlbCreaRelazione.Visible = False
              Me.tlbCancella.Visible = True
              Me.tlbEscludiDitta.Visible = True
              Me.tlbCercaPost.Visible = True

              'Come ci comporta su EscludiDitta??
              oDaRestituire = oMenu.SocialGetDitte
              If oDaRestituire.Rows.Count = 1 Then
                'Esiste un'unica ditta presente nel sistema
                Me.tlbEscludiDitta.Visible = False
              Else
                ' First every current company item is hidden and unchecked, so no caption or check
                ' mark from a previous user stays behind.
                For i As Integer = 1 To Me.tlbEscludiDitta.ItemLinks.Count
                  DirectCast(NtsBarManager1.Items("tlbDitta" & CStr(i)), NTSBarMenuItem).Visible = False

                  'Non è una ditta cui lo user detta il legame sociale..
                  DirectCast(NtsBarManager1.Items("tlbDitta" & CStr(i)), NTSBarMenuItem).Checked = False
                Next
                ' Companies map to items by position: row i fills tlbDitta(i+1). For example, with
                ' 12 companies and 10 links, rows 0 to 9 reuse tlbDitta1 to tlbDitta10. Row 10
                ' finds Count = 10 and creates tlbDitta11, which makes Count 11, and row 11 then
                ' creates tlbDitta12.
                For i As Integer = 0 To oDaRestituire.Rows.Count - 1
                  'PER ORA SUPPORTO SOLE 10 DITTE
                  '03-10-2009 Aumentiamo il numero di ditte terminate...
                  If i < Me.tlbEscludiDitta.ItemLinks.Count Then
                    NtsBarManager1.Items("tlbDitta" & CStr(i + 1)).Caption = NTSCStr(oDaRestituire.Rows(i).Item("codditt"))
                    DirectCast(NtsBarManager1.Items("tlbDitta" & CStr(i + 1)), NTSBarMenuItem).Visible = True
                    ' The item is checked when SURELAZNODITTA has a row for this codditt. The
                    ' filter puts the code between single quotes.
                    If dsUser.Tables.Contains("SURELAZNODITTA") AndAlso dsUser.Tables("SURELAZNODITTA").Select("codditt = '" & NTSCStr(oDaRestituire.Rows(i).Item("codditt")) & "'").Length > 0 Then
                      'Lo user è stato automaticamente legato all'utente
                      DirectCast(NtsBarManager1.Items("tlbDitta" & CStr(i + 1)), NTSBarMenuItem).Checked = True
                    End If
                  Else
                    'Va creata la voce lo stesso in quanto non esistente..
                    Dim oItem As New NTSBarMenuItem
                    ' The caption carries the codditt, which ESCLUDIDITTA_CheckedChanged sends
                    ' back to the entity.
                    oItem.Caption = NTSCStr(oDaRestituire.Rows(i).Item("codditt"))
                    oItem.Id = 4
                    oItem.Name = "tlbDitta" & CStr(i + 1)
                    oItem.NTSIsCheckBox = True
                    oItem.Visible = False
                    Me.NtsBar1.ItemLinks.Add(oItem)
                    Me.tlbEscludiDitta.ItemLinks.Add(oItem)
                    If dsUser.Tables.Contains("SURELAZNODITTA") AndAlso dsUser.Tables("SURELAZNODITTA").Select("codditt = '" & NTSCStr(oDaRestituire.Rows(i).Item("codditt")) & "'").Length > 0 Then
                      'Lo user è stato automaticamente legato all'utente
                      oItem.Checked = True
                    End If
                    ' The designer Handles clause covers only tlbDitta1 to tlbDitta10, so run-time
                    ' items are hooked here.
                    AddHandler oItem.CheckedChanged, AddressOf ESCLUDIDITTA_CheckedChanged
                  End If
                Next
              End If
            Else
              'LO USER E' SOCIALE NORMALE, WAH!
              Me.tlbCreaRelazione.Visible = False
              Me.tlbCancella.Visible = False
              Me.tlbEscludiDitta.Visible = False
              Me.tlbCercaPost.Visible = True
            End If
          End If

          ' Lists are offered to a user whose SocialUser is "I", or when a relation exists.
          ' oDaRestituire is reused here and filled by GetListe with this user's lists.
          If oApp.User.SocialUser = "I" Or _
            (dsUser.Tables.Contains("SURELAZ") AndAlso dsUser.Tables("SURELAZ").Rows.Count > 0) Then
            'LO user corrente è un admin del sistema, ergo puo' muovere le persone a piacimento!!!
            oCleSoci.GetListe(oDaRestituire)
            If oDaRestituire.Rows.Count = 0 Then
              'Non ci sono LISTE
              Me.tlbAggiungiALista.Visible = False
            Else
              ' All twenty list items are reset first, so items beyond the current list count stay
              ' hidden and unchecked.
              For i As Integer = 1 To 20
                DirectCast(NtsBarManager1.Items("tlbLista" & CStr(i)), NTSBarMenuItem).Visible = False

                'Non è una lista cui lo user detta il legame sociale..
                DirectCast(NtsBarManager1.Items("tlbLista" & CStr(i)), NTSBarMenuItem).Checked = False
              Next

              For i As Integer = 0 To oDaRestituire.Rows.Count - 1
                'PER ORA SUPPORTO SOLE 20 LISTE
                NtsBarManager1.Items("tlbLista" & CStr(i + 1)).Caption = NTSCStr(oDaRestituire.Rows(i).Item("tb_dessuli"))
                ' The Tag stores tb_codsuli, which AGGIUNGIALISTA_CheckedChanged reads back as the
                ' list code.
                NtsBarManager1.Items("tlbLista" & CStr(i + 1)).Tag = NTSCInt(oDaRestituire.Rows(i).Item("tb_codsuli"))
                DirectCast(NtsBarManager1.Items("tlbLista" & CStr(i + 1)), NTSBarMenuItem).Visible = True

                If dsUser.Tables.Contains("SURELAZ") AndAlso dsUser.Tables("SURELAZ").Rows.Count > 0 Then
                  '05/02/09...Sono davvero amici??
                  If dsUser.Tables.Contains("TABSULI") AndAlso dsUser.Tables("TABSULI").Select("tb_codsuli = " & NTSCInt(oDaRestituire.Rows(i).Item("tb_codsuli"))).Length > 0 Then
                    'Lo user è il primo in lista, lo attiva come default
                    DirectCast(NtsBarManager1.Items("tlbLista" & CStr(i + 1)), NTSBarMenuItem).Checked = True
                  End If
                End If
              Next
            End If
          End If
      End Select

      'NEL CASO FACCIA CAZZATE CON LA TOOLBAR, HO ANCORA IL MENU' CONTESTUALE!!
      NTSShowContextMenuFile(Me.tlbRelaz)
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      ' bInCreaMenu is reset even after an exception, so later clicks on list and company items
      ' are not ignored.
      bInCreaMenu = False
    End Try
  End Function

  ''' <summary>
  ''' Builds the popup's items and bar manager once per card, much like designer code. A non-Nothing
  ''' tlbRelaz marks the work as already done.
  ''' </summary>
  Public Overridable Sub IstanziaComponentiMenu()
    Try
      'Se istanziato..non farlo!
      If Not Me.tlbRelaz Is Nothing Then Exit Sub

      ' The Handles clauses rely on WithEvents fields, so assigning new instances here attaches
      ' the click and CheckedChanged handlers to the new items.
      Me.NtsBarManager1 = New NTSBarManager
      Me.NtsBar1 = New NTSBar
      Me.tlbRelaz = New NTSBarSubItem
      Me.tlbApriScheda = New NTSBarButtonItem
      Me.tlbCercaPost = New NTSBarButtonItem
      Me.tlbNuovo = New NTSBarSubItem
      Me.tlbNuovoPost = New NTSBarButtonItem
      Me.tlbNuovoAppunt = New NTSBarButtonItem
      Me.tlbNuovoOrdine = New NTSBarButtonItem
      Me.tlbNuovoDoc = New NTSBarButtonItem
      Me.tlbNuovaOff = New NTSBarButtonItem
      Me.tlbCreaRelazione = New NTSBarButtonItem
      Me.tlbCancella = New NTSBarButtonItem
      Me.tlbAggiungiALista = New NTSBarSubItem
      Me.tlbLista1 = New NTSBarMenuItem
      Me.tlbLista2 = New NTSBarMenuItem
      Me.tlbLista3 = New NTSBarMenuItem
      Me.tlbLista4 = New NTSBarMenuItem
      Me.tlbLista5 = New NTSBarMenuItem
      Me.tlbLista6 = New NTSBarMenuItem
      Me.tlbLista7 = New NTSBarMenuItem
      Me.tlbLista8 = New NTSBarMenuItem
      Me.tlbLista9 = New NTSBarMenuItem
      Me.tlbLista10 = New NTSBarMenuItem
      Me.tlbLista11 = New NTSBarMenuItem
      Me.tlbLista12 = New NTSBarMenuItem
      Me.tlbLista13 = New NTSBarMenuItem
      Me.tlbLista14 = New NTSBarMenuItem
      Me.tlbLista15 = New NTSBarMenuItem
      Me.tlbLista16 = New NTSBarMenuItem
      Me.tlbLista17 = New NTSBarMenuItem
      Me.tlbLista18 = New NTSBarMenuItem
      Me.tlbLista19 = New NTSBarMenuItem
      Me.tlbLista20 = New NTSBarMenuItem
      Me.tlbEscludiDitta = New NTSBarSubItem
      Me.tlbDitta1 = New NTSBarMenuItem
      Me.tlbDitta2 = New NTSBarMenuItem
      Me.tlbDitta3 = New NTSBarMenuItem
      Me.tlbDitta4 = New NTSBarMenuItem
      Me.tlbDitta5 = New NTSBarMenuItem
      Me.tlbDitta6 = New NTSBarMenuItem
      Me.tlbDitta7 = New NTSBarMenuItem
      Me.tlbDitta8 = New NTSBarMenuItem
      Me.tlbDitta9 = New NTSBarMenuItem
      Me.tlbDitta10 = New NTSBarMenuItem
      Me.tlbNotifiche = New NTSBarButtonItem
      Me.tlbRimuovi = New NTSBarButtonItem

      ' BeginInit and EndInit group all the property changes below, so the manager applies them
      ' together.
      CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
      '
      'tlbRelaz
      '
      Me.tlbRelaz.Caption = "Relazioni"
      Me.tlbRelaz.Id = 0
      ' Sets the top-level order of the popup: open card, search, new, create relation, remove
      ' relation, lists, companies, notifications, remove card.
      Me.tlbRelaz.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApriScheda), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCercaPost), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.tlbNuovo, False), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCreaRelazione), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAggiungiALista), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEscludiDitta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNotifiche), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRimuovi)})
      Me.tlbRelaz.Name = "tlbRelaz"
      Me.tlbRelaz.Visible = True
      '
      'tlbApriScheda
      '
      Me.tlbApriScheda.Caption = "Apri Scheda"
      Me.tlbApriScheda.Id = 36
      Me.tlbApriScheda.Name = "tlbApriScheda"
      Me.tlbApriScheda.Visible = True
      '
      'tlbCercaPost
      '
      Me.tlbCercaPost.Caption = "Cerca post\commenti"
      Me.tlbCercaPost.Id = 44
      Me.tlbCercaPost.Name = "tlbCercaPost"
      Me.tlbCercaPost.Visible = True
      '
      'tlbNuovo
      '
      Me.tlbNuovo.Caption = "Nuovo"
      Me.tlbNuovo.Id = 37
      Me.tlbNuovo.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.tlbNuovoPost, False), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovoAppunt), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovoOrdine), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovoDoc), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.tlbNuovaOff, False)})
      Me.tlbNuovo.Name = "tlbNuovo"
      Me.tlbNuovo.Visible = False
      '
      'tlbNuovoPost
      '
      Me.tlbNuovoPost.Caption = "Post"
      Me.tlbNuovoPost.Id = 38
      Me.tlbNuovoPost.Name = "tlbNuovoPost"
      Me.tlbNuovoPost.Visible = False
      '
      'tlbNuovoAppunt
      '
      Me.tlbNuovoAppunt.Caption = "Appuntamento"
      Me.tlbNuovoAppunt.Id = 39
      Me.tlbNuovoAppunt.Name = "tlbNuovoAppunt"
      Me.tlbNuovoAppunt.Visible = True
      '
      'tlbNuovoOrdine
      '
      Me.tlbNuovoOrdine.Caption = "Ordine"
      Me.tlbNuovoOrdine.Id = 40
      Me.tlbNuovoOrdine.Name = "tlbNuovoOrdine"
      Me.tlbNuovoOrdine.Visible = True
      '
      'tlbNuovoDoc
      '
      Me.tlbNuovoDoc.Caption = "Documento"
      Me.tlbNuovoDoc.Id = 41
      Me.tlbNuovoDoc.Name = "tlbNuovoDoc"
      Me.tlbNuovoDoc.Visible = True
      '
      'tlbNuovaOff
      '
      Me.tlbNuovaOff.Caption = "Offerta"
      Me.tlbNuovaOff.Id = 42
      Me.tlbNuovaOff.Name = "tlbNuovaOff"
      Me.tlbNuovaOff.Visible = False
      '
      'tlbCreaRelazione
      '
      Me.tlbCreaRelazione.Caption = "Crea relazione"
      Me.tlbCreaRelazione.Id = 34
      Me.tlbCreaRelazione.Name = "tlbCreaRelazione"
      Me.tlbCreaRelazione.Visible = True
      '
      'tlbCancella
      '
      Me.tlbCancella.Caption = "Rimuovi relazione"
      Me.tlbCancella.Id = 1
      Me.tlbCancella.Name = "tlbCancella"
      Me.tlbCancella.Visible = True
      '
      'tlbAggiungiALista
      '
      Me.tlbAggiungiALista.Caption = "Aggiungi alla lista"
      Me.tlbAggiungiALista.Id = 2
      Me.tlbAggiungiALista.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista1), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista2), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista3), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista4), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista5), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista6), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista7), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista8), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista9), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista10), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista11), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista12), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista13), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista14), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista15), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista16), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista17), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista18), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista19), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLista20)})
      Me.tlbAggiungiALista.Name = "tlbAggiungiALista"
      Me.tlbAggiungiALista.Visible = True
      '
      'tlbLista1
      '
      Me.tlbLista1.Caption = "Lista 1"
      ' List items are check boxes whose captions and tags are overwritten by CreaMenuPop before
      ' they are ever shown.
      Me.tlbLista1.Id = 14
      Me.tlbLista1.Name = "tlbLista1"
      Me.tlbLista1.NTSIsCheckBox = True
      Me.tlbLista1.Visible = True
      '
      'tlbLista2
      '
      Me.tlbLista2.Caption = "Lista 2"
      Me.tlbLista2.Id = 15
      Me.tlbLista2.Name = "tlbLista2"
      Me.tlbLista2.NTSIsCheckBox = True
      Me.tlbLista2.Visible = True
      '
      'tlbLista3
      '
      Me.tlbLista3.Caption = "Lista 3"
      Me.tlbLista3.Id = 16
      Me.tlbLista3.Name = "tlbLista3"
      Me.tlbLista3.NTSIsCheckBox = True
      Me.tlbLista3.Visible = True
      '
      'tlbLista4
      '
      Me.tlbLista4.Caption = "Lista 4"
      Me.tlbLista4.Id = 17
      Me.tlbLista4.Name = "tlbLista4"
      Me.tlbLista4.NTSIsCheckBox = True
      Me.tlbLista4.Visible = True
      '
      'tlbLista5
      '
      Me.tlbLista5.Caption = "Lista 5"
      Me.tlbLista5.Id = 18
      Me.tlbLista5.Name = "tlbLista5"
      Me.tlbLista5.NTSIsCheckBox = True
      Me.tlbLista5.Visible = True
      '
      'tlbLista6
      '
      Me.tlbLista6.Caption = "Lista 6"
      Me.tlbLista6.Id = 19
      Me.tlbLista6.Name = "tlbLista6"
      Me.tlbLista6.NTSIsCheckBox = True
      Me.tlbLista6.Visible = True
      '
      'tlbLista7
      '
      Me.tlbLista7.Caption = "Lista 7"
      Me.tlbLista7.Id = 20
      Me.tlbLista7.Name = "tlbLista7"
      Me.tlbLista7.NTSIsCheckBox = True
      Me.tlbLista7.Visible = True
      '
      'tlbLista8
      '
      Me.tlbLista8.Caption = "Lista 8"
      Me.tlbLista8.Id = 21
      Me.tlbLista8.Name = "tlbLista8"
      Me.tlbLista8.NTSIsCheckBox = True
      Me.tlbLista8.Visible = True
      '
      'tlbLista9
      '
      Me.tlbLista9.Caption = "Lista 9"
      Me.tlbLista9.Id = 22
      Me.tlbLista9.Name = "tlbLista9"
      Me.tlbLista9.NTSIsCheckBox = True
      Me.tlbLista9.Visible = True
      '
      'tlbLista10
      '
      Me.tlbLista10.Caption = "Lista 10"
      Me.tlbLista10.Id = 23
      Me.tlbLista10.Name = "tlbLista10"
      Me.tlbLista10.NTSIsCheckBox = True
      Me.tlbLista10.Visible = True
      '
      'tlbLista11
      '
      Me.tlbLista11.Caption = "Lista 11"
      Me.tlbLista11.Id = 24
      Me.tlbLista11.Name = "tlbLista11"
      Me.tlbLista11.NTSIsCheckBox = True
      Me.tlbLista11.Visible = True
      '
      'tlbLista12
      '
      Me.tlbLista12.Caption = "Lista 12"
      Me.tlbLista12.Id = 25
      Me.tlbLista12.Name = "tlbLista12"
      Me.tlbLista12.NTSIsCheckBox = True
      Me.tlbLista12.Visible = True
      '
      'tlbLista13
      '
      Me.tlbLista13.Caption = "Lista 13"
      Me.tlbLista13.Id = 26
      Me.tlbLista13.Name = "tlbLista13"
      Me.tlbLista13.NTSIsCheckBox = True
      Me.tlbLista13.Visible = True
      '
      'tlbLista14
      '
      Me.tlbLista14.Caption = "Lista 14"
      Me.tlbLista14.Id = 27
      Me.tlbLista14.Name = "tlbLista14"
      Me.tlbLista14.NTSIsCheckBox = True
      Me.tlbLista14.Visible = True
      '
      'tlbLista15
      '
      Me.tlbLista15.Caption = "Lista 15"
      Me.tlbLista15.Id = 28
      Me.tlbLista15.Name = "tlbLista15"
      Me.tlbLista15.NTSIsCheckBox = True
      Me.tlbLista15.Visible = True
      '
      'tlbLista16
      '
      Me.tlbLista16.Caption = "Lista 16"
      Me.tlbLista16.Id = 29
      Me.tlbLista16.Name = "tlbLista16"
      Me.tlbLista16.NTSIsCheckBox = True
      Me.tlbLista16.Visible = True
      '
      'tlbLista17
      '
      Me.tlbLista17.Caption = "Lista 17"
      Me.tlbLista17.Id = 30
      Me.tlbLista17.Name = "tlbLista17"
      Me.tlbLista17.NTSIsCheckBox = True
      Me.tlbLista17.Visible = True
      '
      'tlbLista18
      '
      Me.tlbLista18.Caption = "Lista 18"
      Me.tlbLista18.Id = 31
      Me.tlbLista18.Name = "tlbLista18"
      Me.tlbLista18.NTSIsCheckBox = True
      Me.tlbLista18.Visible = True
      '
      'tlbLista19
      '
      Me.tlbLista19.Caption = "Lista 19"
      Me.tlbLista19.Id = 32
      Me.tlbLista19.Name = "tlbLista19"
      Me.tlbLista19.NTSIsCheckBox = True
      Me.tlbLista19.Visible = True
      '
      'tlbLista20
      '
      Me.tlbLista20.Caption = "Lista 20"
      Me.tlbLista20.Id = 33
      Me.tlbLista20.Name = "tlbLista20"
      Me.tlbLista20.NTSIsCheckBox = True
      Me.tlbLista20.Visible = True
      '
      'tlbEscludiDitta
      '
      Me.tlbEscludiDitta.Caption = "Escludi dalla ditta"
      Me.tlbEscludiDitta.Id = 3
      Me.tlbEscludiDitta.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta1), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta2), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta3), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta4), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta5), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta6), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta7), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta8), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta9), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta10)})
      Me.tlbEscludiDitta.Name = "tlbEscludiDitta"
      Me.tlbEscludiDitta.Visible = True
      '
      'tlbDitta1
      '
      Me.tlbDitta1.Caption = "Ditta 1"
      ' Company items are check boxes whose captions become codditt values in CreaMenuPop.
      Me.tlbDitta1.Id = 4
      Me.tlbDitta1.Name = "tlbDitta1"
      Me.tlbDitta1.NTSIsCheckBox = True
      Me.tlbDitta1.Visible = True
      '
      'tlbDitta2
      '
      Me.tlbDitta2.Caption = "Ditta 2"
      Me.tlbDitta2.Id = 5
      Me.tlbDitta2.Name = "tlbDitta2"
      Me.tlbDitta2.NTSIsCheckBox = True
      Me.tlbDitta2.Visible = True
      '
      'tlbDitta3
      '
      Me.tlbDitta3.Caption = "Ditta 3"
      Me.tlbDitta3.Id = 6
      Me.tlbDitta3.Name = "tlbDitta3"
      Me.tlbDitta3.NTSIsCheckBox = True
      Me.tlbDitta3.Visible = True
      '
      'tlbDitta4
      '
      Me.tlbDitta4.Caption = "Ditta 4"
      Me.tlbDitta4.Id = 7
      Me.tlbDitta4.Name = "tlbDitta4"
      Me.tlbDitta4.NTSIsCheckBox = True
      Me.tlbDitta4.Visible = True
      '
      'tlbDitta5
      '
      Me.tlbDitta5.Caption = "Ditta 5"
      Me.tlbDitta5.Id = 8
      Me.tlbDitta5.Name = "tlbDitta5"
      Me.tlbDitta5.NTSIsCheckBox = True
      Me.tlbDitta5.Visible = True
      '
      'tlbDitta6
      '
      Me.tlbDitta6.Caption = "Ditta 6"
      Me.tlbDitta6.Id = 9
      Me.tlbDitta6.Name = "tlbDitta6"
      Me.tlbDitta6.NTSIsCheckBox = True
      Me.tlbDitta6.Visible = True
      '
      'tlbDitta7
      '
      Me.tlbDitta7.Caption = "Ditta 7"
      Me.tlbDitta7.Id = 10
      Me.tlbDitta7.Name = "tlbDitta7"
      Me.tlbDitta7.NTSIsCheckBox = True
      Me.tlbDitta7.Visible = True
      '
      'tlbDitta8
      '
      Me.tlbDitta8.Caption = "Ditta 8"
      Me.tlbDitta8.Id = 11
      Me.tlbDitta8.Name = "tlbDitta8"
      Me.tlbDitta8.NTSIsCheckBox = True
      Me.tlbDitta8.Visible = True
      '
      'tlbDitta9
      '
      Me.tlbDitta9.Caption = "Ditta 9"
      Me.tlbDitta9.Id = 12
      Me.tlbDitta9.Name = "tlbDitta9"
      Me.tlbDitta9.NTSIsCheckBox = True
      Me.tlbDitta9.Visible = True
      '
      'tlbDitta10
      '
      Me.tlbDitta10.Caption = "Ditta 10"
      Me.tlbDitta10.Id = 13
      Me.tlbDitta10.Name = "tlbDitta10"
      Me.tlbDitta10.NTSIsCheckBox = True
      Me.tlbDitta10.Visible = True
      '
      'tlbNotifiche
      '
      Me.tlbNotifiche.Caption = "Notifiche"
      Me.tlbNotifiche.Id = 43
      Me.tlbNotifiche.Name = "tlbNotifiche"
      Me.tlbNotifiche.Visible = True
      '
      'tlbRimuovi
      '
      Me.tlbRimuovi.Caption = "Rimuovi"
      Me.tlbRimuovi.Id = 35
      Me.tlbRimuovi.Name = "tlbRimuovi"
      Me.tlbRimuovi.Visible = True
      '
      'NtsBarManager1
      '
      Me.NtsBarManager1.AllowCustomization = False
      ' The manager is attached to this control and to its four dock controls, and it owns every
      ' item created above.
      Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
      Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
      Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
      Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
      Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
      Me.NtsBarManager1.Form = Me
      Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbRelaz, Me.tlbCancella, Me.tlbAggiungiALista, Me.tlbEscludiDitta, Me.tlbDitta1, Me.tlbDitta2, Me.tlbDitta3, Me.tlbDitta4, Me.tlbDitta5, Me.tlbDitta6, Me.tlbDitta7, Me.tlbDitta8, Me.tlbDitta9, Me.tlbDitta10, Me.tlbLista1, Me.tlbLista2, Me.tlbLista3, Me.tlbLista4, Me.tlbLista5, Me.tlbLista6, Me.tlbLista7, Me.tlbLista8, Me.tlbLista9, Me.tlbLista10, Me.tlbLista11, Me.tlbLista12, Me.tlbLista13, Me.tlbLista14, Me.tlbLista15, Me.tlbLista16, Me.tlbLista17, Me.tlbLista18, Me.tlbLista19, Me.tlbLista20, Me.tlbCreaRelazione, Me.tlbRimuovi, Me.tlbApriScheda, Me.tlbNuovo, Me.tlbNuovoPost, Me.tlbNuovoAppunt, Me.tlbNuovoOrdine, Me.tlbNuovoDoc, Me.tlbNuovaOff, Me.tlbNotifiche, Me.tlbCercaPost})
      ' MaxItemId is set above the highest Id assigned here, which is 44.
      Me.NtsBarManager1.MaxItemId = 45
      '
      'NtsBar1
      '
      Me.NtsBar1.BarName = "tlbMain"
      Me.NtsBar1.DockCol = 0
      Me.NtsBar1.DockRow = 0
      Me.NtsBar1.FloatSize = New System.Drawing.Size(60, 22)
      Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRelaz)})
      Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
      Me.NtsBar1.OptionsBar.DisableClose = True
      Me.NtsBar1.OptionsBar.DrawDragBorder = False
      Me.NtsBar1.OptionsBar.UseWholeRow = True
      Me.NtsBar1.Text = "tlbMain"
      ' The bar itself stays hidden. Its items are reached only through the tlbRelaz popup.
      Me.NtsBar1.Visible = False

      CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#Region "Temp EventMethods"
  ''' <summary>
  ''' Clicking the background label selects the card in the same way as a mouse press.
  ''' </summary>
  Public Overridable Sub lbBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbBack.Click
    Try
      SetSelected(False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Clicking the name label selects the card in the same way.
  ''' </summary>
  Public Overridable Sub lbNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbNome.Click
    Try
      SetSelected(False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Clicking the company label selects the card in the same way.
  ''' </summary>
  Public Overridable Sub lbAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbAzienda.Click
    Try
      SetSelected(False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region

End Class
