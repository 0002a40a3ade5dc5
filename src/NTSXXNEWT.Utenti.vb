Imports SytaVan.CLN__STD

Partial Public Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl

#Region " Controlli NTS "

#End Region

#Region " Variabili Private "
    'Classe entity 
    'Array Users
    'Form "madre"
    'Menu popup

    'DataSet

#End Region

#Region " Funzione: CancellaLista "
    '********************************************************************************
    'Cancella la lista IN MODO DEFINITIVO
    '********************************************************************************
    '*** Parametri IN (obbligatori)
    'lLista  : ID della lista 
    '*** Parametri OUT (obbligatori)
    '
    '*** Valore di ritorno
    'True  : Tutto OK
    'False : Non corretto
    '*** Contesto d'uso: 
    ' 
    Public Overridable Function CancellaLista(ByVal lLista As Integer) As Boolean
        Dim i As Integer

        Try
            ' arUser.Count - 1 is read once when the loop starts, so the loop must end right after
            ' RemoveAt; the Exit For below keeps index i from running past the shorter list. Only
            ' the first matching list is removed.
            For i = 0 To arUser.Count - 1
                ' The match is on the exact runtime type name, so a class derived from NTSXXLISR
                ' would not be found here.
                If arUser.Item(i).GetType.ToString = "SytaVan.NTSXXLISR" Then
                    If CType(arUser.Item(i), NTSXXLISR).lLista = lLista Then
                        'libero le risorse...
                        CType(arUser.Item(i), NTSXXLISR).Dispose()
                        'rimuovo il puntatore
                        arUser.RemoveAt(i)
                        'ricreo l'array utenti con il nuovo numero
                        RicreaListaUtenti()
                        'esco immediatamente
                        Exit For
                    End If
                End If
            Next
            ' Also set when no list has that ID, so True means no error occurred, not that a list
            ' was removed. After an exception the result stays at its default, False.
            CancellaLista = True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try

    End Function
#End Region

#Region " Funzione: AggiungiUtente "
    '********************************************************************************
    'aggiunge un utente
    '********************************************************************************
    '*** Parametri IN (obbligatori)
    'strUser : utente da aggiungere
    '*** Parametri OUT (obbligatori)
    '
    '*** Valore di ritorno
    'True  : Tutto OK
    'False : Non corretto
    '*** Contesto d'uso: 
    '
    ' 
    Public Overridable Function AggiungiUtente(ByVal strUser As String) As Boolean
        ' Two modes. With grUser set, the user becomes a row of table USER in dsUser and the
        ' control is used only to load data. Without grUser, the control itself is kept in arUser
        ' and shown in pnUserScroll.
        Dim oUser As CLE__CLDP
        Dim oNTSXXUSER As NTSXXUSER
        Dim strTesto As String
        'inizializzo...
        oUser = New CLE__CLDP
        strTesto = ""

        Try
            'controllo che non ci sia già....
            If EsisteUtente(strUser) = True Then
                'errore...l'utente c'è già...
                AggiungiUtente = False
            Else
                'controllo se posso andare a guardare il dataset...
                If grUser Is Nothing = False Then
                    'creo e aggiungo il nuovo utente e lo mando a pescare le informazione 
                    oNTSXXUSER = New NTSXXUSER
                    ' The temporary control sits on pnLeft only while NTSSetParam loads its data
                    ' and is then taken off again; only its label texts and dataset values are
                    ' kept.
                    pnLeft.Controls.Add(oNTSXXUSER)
                    oUser.strPar1 = strUser
                    oNTSXXUSER.NTSSetParam(oMenu, "", "BNXXNEWT", oUser)
                    pnLeft.Controls.Remove(oNTSXXUSER)
                    strTesto = oNTSXXUSER.lbNome.Text & ControlChars.NewLine & oNTSXXUSER.lbAzienda.Text
                    'e dati utili
                    oUser.dPar2 = NTSCInt(oNTSXXUSER.dsUser.Tables("SURELAZ").Rows(0).Item("sur_relid"))
                    'libero e distruggo il controllo utente
                    oNTSXXUSER.Dispose()
                    oNTSXXUSER = Nothing
                    'memorizzo l'utente 
                    If strTesto.Trim <> "" Then
                        ' Column order matters: the CLE__CLDP goes in the first column, which
                        ' EsisteUtente reads back as xx_tag, and the name and company text go in
                        ' the second. A blank text skips the row, yet the function still returns
                        ' True.
                        dsUser.Tables("USER").Rows.Add(oUser, strTesto)
                    End If

                    'Accetto le modifiche
                    dsUser.Tables("USER").AcceptChanges()
                Else
                    'creo e aggiungo il nuovo utente
                    oNTSXXUSER = New NTSXXUSER
                    ' In this mode the control stays on pnUserScroll for as long as it is in
                    ' arUser; RicreaListaUtenti then positions it.
                    pnUserScroll.Controls.Add(oNTSXXUSER)
                    oUser.strPar1 = strUser
                    oNTSXXUSER.NTSSetParam(oMenu, "", "BNXXNEWT", oUser)
                    'gli assegno gli eventi
                    AddHandler oNTSXXUSER.RimuoviUser, AddressOf RimuoviUser
                    AddHandler oNTSXXUSER.UserSelezionato, AddressOf SelezionaUser
                    'memorizzo l'utente 
                    arUser.Add(oNTSXXUSER)
                    'porto giu il bordo finto alla base
                    lbBackColor5.SendToBack()
                End If
                'ricreo l'array utenti
                RicreaListaUtenti()
                ' Reached in both modes even if no row was added. A duplicate user returns False
                ' before anything is created.
                AggiungiUtente = True
            End If

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function
#End Region

#Region " Funzione: EsisteUtente "
    '********************************************************************************
    'verifica se esiste già l'utente presente...
    '********************************************************************************
    '*** Parametri IN (obbligatori)
    'strUser : utente da controllare
    '*** Parametri OUT (obbligatori)
    '
    '*** Valore di ritorno
    'True  : Tutto OK
    'False : Non corretto
    '*** Contesto d'uso: 
    ' 
    Public Overridable Function EsisteUtente(ByVal strUser As String) As Boolean
        Dim datRiga As DataRow
        Dim i As Integer

        Try
            If grUser Is Nothing = False Then
                ' In grid mode the check is against the CLE__CLDP stored in each row, not against
                ' any control.
                For Each datRiga In dsUser.Tables("USER").Rows
                    If CType(datRiga.Item("xx_tag"), CLE__CLDP).strPar1 = strUser Then
                        'c'è, termino il ciclo e dico che è stato trovato....
                        EsisteUtente = True
                        Exit Function
                    End If
                Next
            Else
                For i = 0 To arUser.Count - 1
                    If arUser(i).GetType.ToString = "SytaVan.NTSXXUSER" Then
                        If CType(arUser(i), NTSXXUSER).strUser = strUser Then
                            'c'è, termino il ciclo e dico che è stato trovato....
                            EsisteUtente = True
                            Exit Function
                        End If
                    End If
                Next
            End If
            ' An exception also leaves the result False, so an error reads as "not present".
            EsisteUtente = False

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function
#End Region

#Region " Funzione: CancellaUtente "
    '********************************************************************************
    'Cancella l'utente
    '********************************************************************************
    '*** Parametri IN (obbligatori)
    'strUser : utente da eliminare
    '*** Parametri OUT (obbligatori)
    '
    '*** Valore di ritorno
    'True  : Tutto OK
    'False : Non corretto
    '*** Contesto d'uso: 
    ' 
    Public Overridable Function CancellaUtente(ByVal strUser As String) As Boolean
        Dim i As Integer

        Try
            ' Same single-pass rule as CancellaLista: the Exit For after RemoveAt is needed
            ' because the loop bound is not recomputed. Only controls in arUser are looked at;
            ' rows of dsUser are not touched here.
            For i = 0 To arUser.Count - 1
                If arUser.Item(i).GetType.ToString = "SytaVan.NTSXXUSER" Then
                    If CType(arUser.Item(i), NTSXXUSER).strUser = strUser Then
                        'libero le risorse...
                        CType(arUser.Item(i), NTSXXUSER).Dispose()
                        'rimuovo il puntatore
                        arUser.RemoveAt(i)
                        'ricreo l'array utenti con il nuovo numero
                        RicreaListaUtenti()
                        'esco immediatamente
                        Exit For
                    End If
                End If
            Next
            ' True also when the user was not in the list.
            CancellaUtente = True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try

    End Function
#End Region

#Region " Funzione: RicreaListaUtenti "
    '********************************************************************************
    'Ricrea la lista utenti
    '********************************************************************************
    '*** Parametri IN (obbligatori)
    '
    '*** Parametri OUT (obbligatori)
    '
    '*** Valore di ritorno
    'True  : Tutto OK
    'False : Non corretto
    '*** Contesto d'uso: 
    '
    ' 
    Public Overridable Function RicreaListaUtenti() As Boolean
        Dim intLoop As Integer
        Dim intTop As Integer

        Try
            'verifico se posso andare a guardare il DS
            If IsBis() Then
                If Not dsUser Is Nothing Then
                    If dsUser.Tables("USER").Rows.Count = 0 Then
                        lbInfoUtenti.Visible = True
                        grUser.Visible = False
                    Else
                        lbInfoUtenti.Visible = False
                        grUser.Visible = True
                    End If
                    RicreaListaUtenti = True
                    Exit Function
                End If
            End If
            'imposto la posizione del controllo dopo che questo è stato distrutto
            intTop = 0
            If arUser.Count = 0 Then
                'visualizzo il controllo con la grafica che rende bene l'idea scritta che non ci sono utenti
                lbInfoUtenti.Visible = True
            Else
                lbInfoUtenti.Visible = False
            End If
            ' Every item must be a Control. Items are stacked with a 2-pixel gap: three items of
            ' height 40 get Top 0, 42 and 84, leaving intTop at 126.
            For intLoop = 0 To arUser.Count - 1
                CType(arUser.Item(intLoop), Control).Top = intTop
                intTop += (CType(arUser.Item(intLoop), Control).Height + 2)
            Next
            'se è più basso il panel devo sistemarne le dimensioni....  
            If intTop < pnUserFill.Height Then
                intTop = pnUserFill.Height
            End If
            pnUserScroll.Height = intTop
            'sistemo il panel sotto 
            If pnUserScroll.Height > pnUserFill.Height Then
                ' pnLeft is widened only when the bar goes from hidden to shown and narrowed only
                ' on the reverse, so repeated calls do not keep changing its width.
                If vScrollUser.Visible = False Then
                    'passo da invisibile a visibile, devo allargare
                    pnLeft.Width += vScrollUser.Width
                End If
                vScrollUser.Visible = True
                ' Example: a 300-pixel scroll panel in a 200-pixel pnUserFill gives Ceiling(100 /
                ' 5) + 9 = 29.
                vScrollUser.Maximum = NTSCInt(Math.Ceiling((pnUserScroll.Height - pnUserFill.Height) / 5) + 9)
            Else
                If vScrollUser.Visible = True Then
                    'passo da visibile a invisibile, devo restringere
                    pnLeft.Width -= vScrollUser.Width
                End If
                vScrollUser.Visible = False
                ' With nothing to scroll, the panel goes back to the top so no earlier scroll
                ' offset is left hiding items.
                pnUserScroll.Top = 0
            End If
            RicreaListaUtenti = True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try

    End Function
#End Region

    Public Overridable Sub imgDocContrai_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgDocContrai.Click
        Try
            'comprimo il panel a dx
            pnRight.Visible = Not pnRight.Visible
            'cambio la freccia
            imgDocContrai.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Sub

    Public Overridable Sub imgUserContrai_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgUserContrai.Click
        Try
            'comprimo il panel a sx
            pnLeft.Visible = Not pnLeft.Visible
            'cambio la freccia
            imgUserContrai.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Sub

    Public Overridable Sub cmdFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        'apro il dialog per la selezione del font
        Try
            ' SelectionFont is Nothing when the selection mixes fonts.
            fdSelectFont.Font = edMessaggio.SelectionFont
            'se si deve applicare ad una selezione, mostro anche il pulsante APPLY
            fdSelectFont.ShowApply = True
            If fdSelectFont.ShowDialog = DialogResult.OK Then
                'quindi se è a posto lo salvo...
                edMessaggio.SelectionFont = fdSelectFont.Font
            End If

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Sub

    Public Overridable Sub cmdColore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColore.Click
        'apro il dialog che mi permette di scegliere il colore
        Try
            ' With mixed colours in the selection this is Color.Empty.
            cdSelectColor.Color = edMessaggio.SelectionColor
            If cdSelectColor.ShowDialog = DialogResult.OK Then
                'se ok lo setto
                edMessaggio.SelectionColor = cdSelectColor.Color
            End If
            'do il focus al controllo
            edMessaggio.Focus()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Sub

    Public Overridable Sub tlbFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbFile.ItemClick
        Try
            If IsBis() Then
                Dim dlg As New NTSOpenFileDialog

                dlg.CheckFileExists = True
                dlg.ShowReadOnly = False
                dlg.ShowHelp = False
                dlg.Title = "Selezione file"
                dlg.InitialDirectory = oApp.OfficeDir
                ' FileName is cleared before showing, so an empty name after the dialog means
                ' nothing was chosen; the dialog result itself is not checked.
                dlg.FileName = ""
                dlg.oMenu = oMenu

                dlg.ShowDialog()
                If dlg.FileName <> "" Then AggiungiFile(dlg.FileName, "")
            Else
                ' A new dialog replaces fdSelectFile on every click.
                fdSelectFile = New NTSOpenFileDialog

                fdSelectFile.oMenu = oMenu

                If fdSelectFile.ShowDialog = DialogResult.OK Then
                    'ho selezionato un file
                    AggiungiFile(fdSelectFile.FileName, "")
                End If
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbWeb_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWeb.ItemClick
        Dim FrmWb As FRMXXWEBP = Nothing
        Dim strRead As String = ""

        Try
            If IsBis() Then
                'apre una finestre di input per prendere dal base il link www
                strRead = oApp.InputBoxNew(oApp.Tr(Me, 130390960611351736, "percorso WEB da memorizzare:"), "")
                ' Input that is blank or only spaces adds no link.
                If strRead.Trim <> "" Then AggiungiWeb(strRead)
            Else
                'creo il form per il link web
                FrmWb = NTSNewFormModal("FRMXXWEBP")
                ' Exit Sub still runs the Finally block, so the form is disposed even when Init
                ' fails.
                If FrmWb.Init(oMenu, Nothing, oParent.DittaCorrente, Nothing) = False Then Exit Sub

                FrmWb.InitEntity(oCleSoci)
                FrmWb.ShowDialog()
                'aggiungo una litva web
                If FrmWb.bOk = True Then

                    AggiungiWeb(FrmWb.edSiteLink.Text)

                End If
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not FrmWb Is Nothing Then
                FrmWb.Dispose()
                FrmWb = Nothing
            End If
        End Try
    End Sub

    Public Overridable Sub tlbOfferte_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOfferte.ItemClick
        Dim FrmSEL As FRMXXSELD = Nothing
        Dim arPar As New CLE__CLDP

        Try
            'creo le finestre per la selezione del documento
            FrmSEL = NTSNewFormModal("FRMXXSELD")
            'imposto il tipo con preventivi
            arPar.strPar1 = "G"
            If FrmSEL.Init(oMenu, arPar, oParent.DittaCorrente, Nothing) = False Then Exit Sub
            FrmSEL.InitEntity(oCleSoci)
            FrmSEL.ShowDialog()
            'aggiungo una litva offerte
            If FrmSEL.bOk = True Then
                ' Only quotes pass a revision number.
                AggiungiOff(oParent.DittaCorrente, FrmSEL.cbTipo.SelectedValue, _
                    NTSCInt(FrmSEL.edAnno.Text), FrmSEL.edSerie.Text, NTSCInt(FrmSEL.edNumero.Text), NTSCInt(FrmSEL.edRevisione.Text))
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not FrmSEL Is Nothing Then FrmSEL.Dispose()
            FrmSEL = Nothing
        End Try
    End Sub

    Public Overridable Sub tlbOrdini_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdini.ItemClick
        Dim FrmSEL As FRMXXSELD = Nothing
        Dim arPar As New CLE__CLDP

        Try
            'creo le finestre per la selezione del documento
            FrmSEL = NTSNewFormModal("FRMXXSELD")
            'imposto il tipo con ordini
            arPar.strPar1 = "O"
            If FrmSEL.Init(oMenu, arPar, oParent.DittaCorrente, Nothing) = False Then Exit Sub
            FrmSEL.InitEntity(oCleSoci)
            FrmSEL.ShowDialog()
            'aggiungo una litva ordini
            If FrmSEL.bOk = True Then
                AggiungiOrd(oParent.DittaCorrente, FrmSEL.cbTipo.SelectedValue, _
                    NTSCInt(FrmSEL.edAnno.Text), FrmSEL.edSerie.Text, NTSCInt(FrmSEL.edNumero.Text))
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not FrmSEL Is Nothing Then FrmSEL.Dispose()
            FrmSEL = Nothing
        End Try
    End Sub

    Public Overridable Sub tlbDocumenti_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDocumenti.ItemClick
        Dim FrmSEL As FRMXXSELD = Nothing
        Dim arPar As New CLE__CLDP

        Try
            'creo le finestre per la selezione del documento
            FrmSEL = NTSNewFormModal("FRMXXSELD")
            'imposto il tipo con documenti
            arPar.strPar1 = "D"
            If FrmSEL.Init(oMenu, arPar, oParent.DittaCorrente, Nothing) = False Then Exit Sub

            FrmSEL.InitEntity(oCleSoci)
            FrmSEL.ShowDialog()
            'aggiungo una litva documenti 
            If FrmSEL.bOk = True Then
                AggiungiDoc(oParent.DittaCorrente, FrmSEL.cbTipo.SelectedValue, _
                    NTSCInt(FrmSEL.edAnno.Text), FrmSEL.edSerie.Text, NTSCInt(FrmSEL.edNumero.Text))
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs on the Exit Sub after a failed Init as well.
            If Not FrmSEL Is Nothing Then FrmSEL.Dispose()
            FrmSEL = Nothing
        End Try
    End Sub

    Public Overridable Sub tlbClienti_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbClienti.ItemClick
        Dim arPar As New CLE__PATB

        Try
            'mando a zoommare i clienti
            oParent.NTSZOOM.strIn = "0"
            arPar.bTipoProposto = True
            oParent.NTSZOOM.ZoomStrIn("ZOOMANAGRAC", oParent.DittaCorrente, arPar)

            'aggiungo una litva cliente 
            If NTSCInt(oParent.NTSZOOM.strIn) <> 0 Then
                AggiungiConto(oParent.DittaCorrente, NTSCInt(oParent.NTSZOOM.strIn))
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbArticoli_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbArticoli.ItemClick
        Dim arPar As New CLE__PATB

        Try
            'mando a zoommare gli articoli....
            oParent.NTSZOOM.strIn = ""
            arPar.bVisGriglia = True
            arPar.strTipoArticolo = "N"
            oParent.NTSZOOM.ZoomStrIn("ZOOMARTICO", oParent.DittaCorrente, arPar)
            'aggiungo una litva articolo 
            If oParent.NTSZOOM.strIn <> "" Then
                AggiungiArt(oParent.DittaCorrente, oParent.NTSZOOM.strIn)
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbWss_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbWss.ItemClick
        Dim strRead As String
        Dim dt As DataTable = Nothing

        Try
            'apre una finestre di input per prendere il quesito da collegare
            strRead = oApp.InputBoxNew(oApp.Tr(Me, 130101557982509095, "Quesito di WSS da collegare"), "")
            If strRead <> "" Then
                'controllo la proprietà del campo
                If IsNumeric(strRead) = False Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101590471984809, "Non è stato indicato un quesito valido"))
                    Exit Sub
                End If

                ' A False result ends the click with no message of its own here.
                If oCleSoci.GetWss(oParent.DittaCorrente, NTSCInt(strRead), dt) = False Then Exit Sub

                'controllo che abbia estratto il quesito
                If dt.Rows.Count = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130101560447809685, "Non è stato indicato un quesito esistente"))
                    Exit Sub
                End If

                AggiungiWss(oParent.DittaCorrente, NTSCInt(strRead))
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#Region " Gestione del Bar Sub Items "

    Public Property NTSMenu() As NTSBarSubItem
        Get
            Return mnuOption.NTSSubMenuItem
        End Get
        Set(ByVal Value As NTSBarSubItem)
            mnuOption.NTSSubMenuItem = Value

            If Not Value Is Nothing Then
                ' The popup takes its bar manager from the sub item; clearing the sub item clears
                ' the manager too.
                mnuOption.Manager = Value.Manager
            Else
                mnuOption.Manager = Nothing
            End If

            ' A name is given only when none is set, so an existing name is kept.
            If mnuOption.Name = "" Then mnuOption.Name = "NTSMenu"
        End Set
    End Property

    Public Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)

        NTSMenu = tlbToolbar

        ' The popup is never shown in IsBis mode.
        If Not mnuOption Is Nothing AndAlso Not IsBis() Then
            'Rimuovo tutte le voci del menu, quelle che vanno attivate verranno reinserite tutte dalla chiamante prima
            'di chiamare la Show_PopUp
            VisibilitaMenu()

            ' Opens at the mouse pointer's current screen position.
            mnuOption.ShowPopup(New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y))
        End If
    End Sub

    Public Overridable Function CreaMenuPop() As Boolean
        Dim dt As New DataTable

        Try
            IstanziaComponentiMenu()
            NTSShowContextMenuFile(tlbAllegati)
            ' On an exception the function falls through to its default, False.
            Return True
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Function

#End Region

End Class
