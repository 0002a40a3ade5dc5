' Provides a control for writing a rich-text comment under a parent post. NTSSetParam must run
' first: it creates and initialises the CLEXXSOCI entity, sends the entity's remote events to the
' parent form, reads the parent post id, applies the social colours, and has the entity prepare
' dsCommento. Confirming copies the editor text, post id and reserved flag into the first SUPOSTCO
' row and hands the dataset to SalvaCommento. Both a successful save and cancelling raise
' AnnullaCommento, so the host has one signal for closing the editor. Every handler sends
' exceptions to GestError instead of letting them propagate.
Imports SytaVan.CLN__STD
Imports SytaVan.CLA__MENU

Public Class NTSXXNEWC
    Inherits NTSUserControl

    '------------------
    ' Dichiarazione delle proprieta pubbliche
    '------------------
    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Filled by the entity in NTSSetParam; cmdConferma_Click writes into row 0 of its SUPOSTCO
    ''' table.
    ''' </summary>
    Public dsCommento As Data.DataSet
    ''' <summary>
    ''' Form hosting this control, taken from FindForm; it supplies the remoting settings and
    ''' receives the entity's events.
    ''' </summary>
    Public oParent As FRM__CHIL

    Public strChiamante As String
    ''' <summary>
    ''' Copied into spc_postid on confirm.
    ''' </summary>
    Public lIdPostParent As Integer


    '------------------
    ' Dichiarazione degli eventi
    '------------------
    Public Event AnnullaCommento As NTSEventHandler

    '------------------
    ' Funzioni pubbliche
    '------------------
    Sub New()
        MyBase.New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Target of the entity's RemoteEvent handler; it forwards the sender and e unchanged to the
    ''' parent form.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As SytaVan.NTSEventArgs)
        Try
            oParent.GestisciEventiEntity(sender, e)
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        Try
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            ' The control must already sit on a FRM__CHIL form, because oParent is dereferenced a
            ' few lines below.
            oParent = Me.FindForm
            strChiamante = ChildChiamante
            Dim object_name As String = ""
            Dim oTmp As Object = Nothing
            'se l'istanziazione non va a buon fine, interrompo tutte le operazioni o gestisco l'interfaccia utente
            If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oTmp, object_name, False) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & object_name))
                Exit Sub
            End If
            oCleSoci = oTmp

            oParent.bRemoting = Menu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            ' A failed Init returns silently, so no event handler is attached and no comment
            ' dataset is prepared.
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then
                Exit Sub
            End If
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

            oCallParams = Param

            ' In dpar1 passo l'idcampo (spt_id)
            lIdPostParent = NTSCInt(oCallParams.dPar1)

            ' The checkbox maps checked to "S" and unchecked to "N", the same values
            ' cmdConferma_Click writes to spc_riservato.
            ckRiservato.NTSSetParam(oMenu, oApp.Tr(Me, 129979716527965078, "Commento riservato agli operatori interni"), "S", "N")

            ' Only users whose SocialUser is "I" get the reserved option made visible here.
            If oApp.User.SocialUser = "I" Then
                ckRiservato.Visible = True
            End If

            lbBackBottom.BackColor = oMenu.oSocialColorBack
            ckRiservato.BackColor = oMenu.oSocialColorBack

            cmdConferma.Appearance.BackColor = oMenu.oSocialColorBack
            cmdAnnulla.Appearance.BackColor = oMenu.oSocialColorBack
            cmdFont.Appearance.BackColor = oMenu.oSocialColorBack
            cmdColore.Appearance.BackColor = oMenu.oSocialColorBack

            cmdConferma.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdAnnulla.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdFont.Appearance.BackColor2 = oMenu.oSocialColorBackAlt
            cmdColore.Appearance.BackColor2 = oMenu.oSocialColorBackAlt

            edMessaggio.BackColor = oMenu.oSocialColorBackAlt
            edMessaggio.ForeColor = oMenu.oSocialColorText
            ckRiservato.ForeColor = oMenu.oSocialColorText
            cmdConferma.ForeColor = oMenu.oSocialColorText
            cmdAnnulla.ForeColor = oMenu.oSocialColorText

            ' In this mode the formatting and reserved controls are hidden and both buttons grow
            ' by 12 pixels, with Conferma also shifted 12 pixels left so its right edge stays put.
            ' lbBackBottom is disposed and cleared.
            If IsBis() Then
                cmdAnnulla.Text = oApp.Tr(Me, 130397097353444924, "Esci")
                cmdColore.Visible = False
                cmdFont.Visible = False
                ckRiservato.Visible = False
                cmdConferma.Width += 12
                cmdConferma.Left -= 12
                cmdAnnulla.Width += 12
                lbBackBottom.Dispose()
                lbBackBottom = Nothing
            End If


            Me.Dock = DockStyle.Top

            ' This call must come last, because the confirm handler assumes the prepared dataset
            ' has a first SUPOSTCO row.
            oCleSoci.InizializzaNuovoCommento(dsCommento)

            edMessaggio.Focus()
            edMessaggio.Focus()

        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checked switches the bottom strip, the checkbox and the four buttons to the alternate
    ''' background; unchecked restores the normal one.
    ''' </summary>
    Public Overridable Sub ckRiservato_CheckedChanged(sender As Object, e As EventArgs) Handles ckRiservato.CheckedChanged
        Try
            If ckRiservato.Checked Then
                lbBackBottom.BackColor = oMenu.oSocialColorBackAlt
                ckRiservato.BackColor = oMenu.oSocialColorBackAlt

                cmdConferma.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdAnnulla.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdFont.Appearance.BackColor = oMenu.oSocialColorBackAlt
                cmdColore.Appearance.BackColor = oMenu.oSocialColorBackAlt
            Else
                lbBackBottom.BackColor = oMenu.oSocialColorBack
                ckRiservato.BackColor = oMenu.oSocialColorBack

                cmdConferma.Appearance.BackColor = oMenu.oSocialColorBack
                cmdAnnulla.Appearance.BackColor = oMenu.oSocialColorBack
                cmdFont.Appearance.BackColor = oMenu.oSocialColorBack
                cmdColore.Appearance.BackColor = oMenu.oSocialColorBack
            End If
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies the checkbox background from its checked state when focus leaves it.
    ''' </summary>
    Public Overridable Sub ckRiservato_Leave(sender As Object, e As EventArgs) Handles ckRiservato.Leave
        Try
            'Questo serve come "riparazione" nel caso l'utente cambi window senza uscire dal controllo o meglio senza cambiare il metodo di utilizzo del colore del controllo.  
            If ckRiservato.Checked Then ckRiservato.BackColor = oMenu.oSocialColorBackAlt Else ckRiservato.BackColor = oMenu.oSocialColorBack
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Cancelling raises the same event as a successful save, so the host handles both the same
    ''' way.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        Try
            RaiseEvent AnnullaCommento(Me, New NTSEventArgs())
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConferma_Click(sender As Object, e As EventArgs) Handles cmdConferma.Click
        Try
            ' Selecting everything makes SelectedRtf return the whole message with its fonts and
            ' colours, not just the user's current selection.
            edMessaggio.SelectAll()
            dsCommento.Tables("SUPOSTCO").Rows(0)("spc_testo") = edMessaggio.SelectedRtf

            ' Inserisco per il commento l'ID del post padre invece del post padre
            dsCommento.Tables("SUPOSTCO").Rows(0)("spc_postid") = lIdPostParent


            ' The reserved flag is stored as "S" or "N".
            If ckRiservato.Checked Then
                dsCommento.Tables("SUPOSTCO").Rows(0)("spc_riservato") = "S"
            Else
                dsCommento.Tables("SUPOSTCO").Rows(0)("spc_riservato") = "N"
            End If

            ' Commits the edits in the dataset so its rows no longer count as modified before it
            ' goes to SalvaCommento.
            dsCommento.AcceptChanges()

            ' If the save returns False no event is raised, so the editor stays open with its
            ' text.
            If oCleSoci.SalvaCommento(dsCommento) Then
                RaiseEvent AnnullaCommento(Me, New NTSEventArgs())
            End If
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdFont_Click(sender As Object, e As EventArgs) Handles cmdFont.Click
        Try
            ' The dialog starts from the font of the current selection. Apply is shown, but the
            ' font is set only when the dialog returns OK.
            fdSelectFont.Font = edMessaggio.SelectionFont
            fdSelectFont.ShowApply = True
            If fdSelectFont.ShowDialog = DialogResult.OK Then
                edMessaggio.SelectionFont = fdSelectFont.Font
            End If
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub cmdColore_Click(sender As Object, e As EventArgs) Handles cmdColore.Click
        Try
            ' The dialog starts from the selection colour. Focus goes back to the editor whether
            ' or not a colour was picked.
            cdSelectColor.Color = edMessaggio.SelectionColor
            If cdSelectColor.ShowDialog = DialogResult.OK Then
                edMessaggio.SelectionColor = cdSelectColor.Color
            End If
            edMessaggio.Focus()
        Catch Errore As Exception
            Dim oldError As String
            oldError = GestError(Errore, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
