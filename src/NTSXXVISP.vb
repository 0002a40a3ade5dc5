''' <summary>
''' A user control that shows a feed of social posts in one of two layouts, chosen by
''' CLN__STD.IsBis(): a read-only grid bound through dcNotizie, or a scrolling panel holding one
''' NTSXXMESS control per post. NTSSetParam must run first: it wires the menu, application and
''' parent form, drops the controls of the unused layout, creates and initialises the BNXXSOCI
''' entity, then calls GetNotizie. GetNotizie asks the menu for the latest lNotizie posts matching
''' dttFiltri and either rebinds the grid or adds, reorders and refreshes message controls in the
''' panel. The panel's height and the scrollbar range are recomputed after each load, after each
''' message's AggiornamentoInterfaccia event and on resize. Scroll and wheel handlers move the
''' panel's Top by 5 pixels per scrollbar step.
''' </summary>
Public Class NTSXXVISP
    Inherits NTSUserControl

#Region " Vars "
    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI
    Public strChiamante As String
    Public oParent As FRM__CHIL

    ''' <summary>
    ''' Filters passed to oMenu.SocialGetNotizie; taken from the caller's ctlPar1 and left Nothing
    ''' when NTSSetParam receives no parameters.
    ''' </summary>
    Public dttFiltri As DataTable = Nothing     'datatable contenente i filtri
    ''' <summary>
    ''' Each click of cmdMostraAltreNotizie raises this by 5 before reloading, so the feed grows 5,
    ''' 10, 15…
    ''' </summary>
    Public lNotizie As Integer = 5              'numero di notizie visibili
    ''' <summary>
    ''' Used only in the grid layout, where it sits between dttNotizie and grNotizie.
    ''' </summary>
    Public dcNotizie As System.Windows.Forms.BindingSource = New BindingSource()
#End Region

#Region " New "

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

#Region " Procedure comuni a tutte le maschere "

    ''' <summary>
    ''' Forwards events raised by the social entity to the parent form; any exception is logged
    ''' through GestError rather than thrown.
    ''' </summary>
    Public Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Me.oParent.GestisciEventiEntity(sender, e)
        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, _
                                       ByVal NomeCampo As String, _
                                       ByVal ChildChiamante As String, _
                                       ByRef Param As CLE__CLDP)
        Dim dttTabel As DataTable = Nothing
        Try
            oMenu = Menu
            oApp = oMenu.oApp
            strNomeCampo = NomeCampo
            ' oParent must be set here, before the Remoting lookup and entity Init below read its
            ' remote server and port.
            oParent = CType(Me.FindForm, FRM__CHIL)

            strChiamante = ChildChiamante
            grvNotizie.NTSSetParam(Menu, "")
            'campi
            Me.spt_dtorpost.NTSSetParamDATA(Menu, "", True, "X", CLN__STD.NTSCDate(CLN__STD.IntSetDate("01/01/1900")), CLN__STD.NTSCDate(CLN__STD.IntSetDate("31/12/2099")))
            Me.spt_opnome.NTSSetParamSTR(Menu, "", 0, True)
            Me.spt_testo.NTSSetParamSTR(Menu, "", 0, True, True)
            Me.spc_dtorcomm.NTSSetParamDATA(Menu, "", True, "X", CLN__STD.NTSCDate(CLN__STD.IntSetDate("01/01/1900")), CLN__STD.NTSCDate(CLN__STD.IntSetDate("31/12/2099")))
            Me.spc_opnome.NTSSetParamSTR(Menu, "", 0, True)
            Me.spc_testo.NTSSetParamSTR(Menu, "", 0, True, True)
            Me.grvNotizie.MinRowHeight = 40

            ' Two exclusive layouts: in the grid layout the scroll panel, its scrollbar and
            ' backgrounds are disposed and set to Nothing; otherwise the grid and cmdApri are.
            ' Later code reaches the panel controls only on paths that skip or exit under IsBis,
            ' or after a Nothing check.
            If CLN__STD.IsBis() Then
                cmdMostraAltreNotizie.Image.Dispose()
                cmdMostraAltreNotizie.Image = Nothing
                grNotizie.Parent = pnNotizieFill
                lbBackNotizie.Dispose()
                lbBackNotizie = Nothing
                vScrollNotizie.Dispose()
                vScrollNotizie = Nothing
                lbBackNotizieScroll.Dispose()
                lbBackNotizieScroll = Nothing
                pnNotizieScroll.Dispose()
                pnNotizieScroll = Nothing
                grvNotizie.NTSAllowInsert = False
                grvNotizie.NTSAllowDelete = False
                grvNotizie.NTSAllowUpdate = False
                grvNotizie.Enabled = False
                grNotizie.Dock = DockStyle.Fill
            Else
                cmdApri.Dispose()
                cmdApri = Nothing
                grvNotizie.Dispose()
                grvNotizie = Nothing
                grNotizie.Dispose()
                grNotizie = Nothing
                lbGray1.BackColor = oMenu.oSocialColorTitle
                lbBackNotizie.BackColor = oMenu.oSocialColorBack
                lbBackNotizieScroll.BackColor = oMenu.oSocialColorBack
            End If

            'testori per commenti
            Dim strErr As String = ""
            Dim TmpObj As Object = Nothing
            ' The entity is created at run time from the BNXXSOCI/BEXXSOCI libraries; on failure
            ' an error message is shown and setup stops before any post is loaded.
            If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, _
                                           "BNXXSOCI", "BEXXSOCI", _
                                           TmpObj, strErr, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strErr))
                Exit Sub
            End If
            Me.oCleSoci = TmpObj

            oParent.bRemoting = Menu.Remoting("BNXXSOCI", oParent.strRemoteServer, oParent.strRemotePort)
            ' If Init fails the sub exits silently, leaving no RemoteEvent handler and no posts
            ' loaded.
            If Not oCleSoci.Init(oApp, oParent.NTSScript, oMenu.oCleComm, "Social", _
                                 oParent.bRemoting, oParent.strRemoteServer, oParent.strRemotePort) Then Exit Sub
            AddHandler CType(oCleSoci, CLE__BASN).RemoteEvent, AddressOf GestisciEventiEntity


            oCallParams = Param

            If Not oCallParams Is Nothing Then
                dttFiltri = oCallParams.ctlPar1
            End If

            Me.Dock = DockStyle.Fill

            cmdChiudi.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdMostraAltreNotizie.Appearance.BackColor = oMenu.oSocialColorTitle

            'carico delle notizie
            GetNotizie()

        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Function GetNotizie() As Boolean
        Dim dttTabel As DataTable = Nothing
        Dim dttNotizie As DataTable = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim lVisibleHeight As Integer
        Dim oMess As SytaVan.NTSXXMESS
        Dim oCallPar As CLE__CLDP = New CLE__CLDP

        Try
            lVisibleHeight = 0

            ' dttTabel receives the current visible set of posts in display order; on failure
            ' nothing is changed on screen.
            If Not oMenu.SocialGetNotizie(lNotizie, dttFiltri, dttTabel) Then
                Return False
            End If

            ' Work on a copy so rows can be deleted or rewritten without touching dttTabel, which
            ' the ordering passes below still read in full.
            dttNotizie = dttTabel.Copy
            Dim strRTFTmp As String = ""

            If CLN__STD.IsBis() Then
                'converte i testi in RTF da visualizzare
                For Each rowItem As DataRow In dttNotizie.Rows
                    ' Only texts that contain an RTF header are converted to plain text; others
                    ' are left as they are.
                    If CLN__STD.NTSCStr(rowItem("spt_testo")).Contains("{\rtf") Then
                        oCleSoci.TestoDaRTFaSemplice(CLN__STD.NTSCStr(rowItem("spt_testo")), strRTFTmp)
                        rowItem("spt_testo") = strRTFTmp
                    End If
                    If CLN__STD.NTSCStr(rowItem("spc_testo")).Contains("{\rtf") Then
                        oCleSoci.TestoDaRTFaSemplice(CLN__STD.NTSCStr(rowItem("spc_testo")), strRTFTmp)
                        rowItem("spc_testo") = strRTFTmp
                    End If
                Next

                dttNotizie.AcceptChanges()
                ' Clearing DataSource first makes the grid rebind to the refreshed binding source.
                grNotizie.DataSource = Nothing
                dcNotizie.DataSource = dttNotizie
                grNotizie.DataSource = dcNotizie

                Return True
            Else
                pnNotizieScroll.SuspendLayout()

                'rimuove le notizie già visualizzate che ci sono di nuovo, anche se con più commenti rispetto alle precedenti rese invisibili
                If pnNotizieScroll.Controls.Count > 0 Then
                    ' Removes from the copy every post that already has a message control, so
                    ' after AcceptChanges dttNotizie holds only posts still to be added. The inner
                    ' loops here and below stop at Count - 2, so the control in the last slot is
                    ' never cast or compared.
                    For i = 0 To CType(dttNotizie.Rows.Count - 1, Integer)
                        For j = 0 To CType(pnNotizieScroll.Controls.Count - 2, Integer)
                            If CLN__STD.NTSCInt(dttNotizie.Rows(i).Item("spt_postid")) = CType(pnNotizieScroll.Controls.Item(j), NTSXXMESS).lPostId Then
                                dttNotizie.Rows(i).Delete()
                                Exit For
                            End If
                        Next
                    Next
                    dttNotizie.AcceptChanges()
                End If

                'aggiunge le notizie mancanti
                For i = 0 To CType(dttNotizie.Rows.Count - 1, Integer)
                    oMess = New NTSXXMESS
                    oMess.SuspendLayout()
                    pnNotizieScroll.Controls.Add(oMess)
                    ' A single oCallPar is reused; dPar1 is overwritten with each post id just
                    ' before that message's NTSSetParam reads it.
                    oCallPar.dPar1 = CLN__STD.NTSCInt(dttNotizie.Rows(i).Item("spt_postid"))
                    oMess.NTSSetParam(oMenu, "", "BN__MENU", oCallPar)
                    ' Each message reports layout changes back so the panel height and scrollbar
                    ' can be recomputed.
                    AddHandler oMess.AggiornamentoInterfaccia, AddressOf POST_AggiornamentoInterfaccia
                    oMess.BringToFront()
                    oMess.ResumeLayout()
                Next

                'riposiziona quelle già esistenti in priam visibilità
                For i = 0 To dttTabel.Rows.Count - 1
                    For j = 0 To pnNotizieScroll.Controls.Count - 2
                        If CLN__STD.NTSCInt(dttTabel.Rows(i).Item("spt_postid")) = CType(pnNotizieScroll.Controls.Item(j), NTSXXMESS).lPostId Then
                            pnNotizieScroll.Controls.Item(j).BringToFront()
                            If dttNotizie.Select("spt_postid = " & CLN__STD.NTSCInt(dttTabel.Rows(i).Item("spt_postid"))).Length = 0 Then
                                CType(pnNotizieScroll.Controls.Item(j), NTSXXMESS).AggiornaPost(False)
                            End If
                        End If
                    Next
                Next

                'riposiziona i post non più presenti tra quelli visibili
                For j = 0 To pnNotizieScroll.Controls.Count - 2
                    Dim bVisible As Boolean = False
                    For i = 0 To dttTabel.Rows.Count - 1
                        If CLN__STD.NTSCInt(dttTabel.Rows(i).Item("spt_postid")) = CType(pnNotizieScroll.Controls.Item(j), NTSXXMESS).lPostId Then
                            bVisible = True
                        End If
                    Next

                    If Not bVisible Then
                        pnNotizieScroll.Controls.Item(j).BringToFront()
                    End If
                Next

                pnNotizieScroll.ResumeLayout()

            End If

            lVisibleHeight = 0
            For i = 0 To pnNotizieScroll.Controls.Count - 1
                ' Only message controls are counted, matched by a type name containing "XXMESS".
                If pnNotizieScroll.Controls.Item(i).GetType.ToString.IndexOf("XXMESS") > -1 Then
                    lVisibleHeight = lVisibleHeight + pnNotizieScroll.Controls.Item(i).Height
                End If
            Next i

            pnNotizieScroll.Height = lVisibleHeight
            If pnNotizieScroll.Height > pnNotizieFill.Height Then
                If pnNotizieScroll.Width >= pnNotizieFill.Width Then
                    pnNotizieScroll.Width = pnNotizieFill.Width - vScrollNotizie.Width
                End If
                ' Each scrollbar step moves the panel by 5 pixels. With panel height 1000 and fill
                ' height 600: (1000 - 600) / 5 = 80, +9 = 89. A ScrollBar's user-reachable value
                ' tops out at Maximum - LargeChange + 1, so with a LargeChange of 10 a drag can
                ' reach 80, i.e. Top = -400.
                vScrollNotizie.Maximum = CLN__STD.NTSCInt(Math.Ceiling((pnNotizieScroll.Height - pnNotizieFill.Height) / 5) + 9)
                vScrollNotizie.Visible = True
            Else
                ' Content fits, so the panel fills the host and the scrollbar is hidden.
                pnNotizieScroll.Width = pnNotizieFill.Width
                pnNotizieScroll.Height = pnNotizieFill.Height
                vScrollNotizie.Visible = False
            End If

            Return True

        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    Public Overridable Sub cmdMostraAltreNotizie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostraAltreNotizie.Click
        Try
            ' In the panel layout only the extra posts get new controls; existing ones are
            ' reordered and refreshed.
            lNotizie = lNotizie + 5
            GetNotizie()
        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reachable only in the grid layout; opens FRMXXCOMS for the selected post, passing its id in
    ''' dPar1, and does nothing when no row is current.
    ''' </summary>
    Public Overridable Sub cmdApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApri.Click
        Try
            If grvNotizie.NTSGetCurrentDataRow() Is Nothing Then Exit Sub
            Dim oChildParam As New CLE__CLDP()
            oChildParam.dPar1 = CLN__STD.NTSCInt(grvNotizie.NTSGetCurrentDataRow()("spt_postid"))
            oMenu.RunChild("SytaVan", "FRMXXCOMS", _
                           "", _
                           oParent.DittaCorrente, "", "BNXXSOCI", oChildParam, "", True, True)
        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub vScroll_Scroll(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.ScrollEventArgs) _
                               Handles vScrollNotizie.Scroll
        Try
            ' Top = min(0, -Value) * 5, so a value of 80 puts the panel at -400 and a negative
            ' value keeps it at 0.
            pnNotizieScroll.Top = _
                CLN__STD.NTSCInt( _
                    IIf(vScrollNotizie.Value * _
                        -1 > 0, 0, vScrollNotizie.Value * _
                    -1)) * 5
            Me.Refresh()
        Catch ex As Exception
            Dim strProcName As String
            strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


   Public Overridable Sub NTSXXVISP_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
      Try
         ' Also guards the grid layout, where vScrollNotizie has been set to Nothing.
         If True = pnNotizie.Visible Then
            If vScrollNotizie IsNot Nothing AndAlso vScrollNotizie.Visible Then
               ' One standard notch (Delta 120) moves 12 steps, 60 pixels; a positive delta lowers
               ' Value, scrolling toward the top. The result is clamped to Minimum..Maximum.
               vScrollNotizie.Value = Math.Max(vScrollNotizie.Minimum, Math.Min(vScrollNotizie.Maximum, vScrollNotizie.Value - CLN__STD.NTSCInt(e.Delta / 10)))

               pnNotizieScroll.Top = _
                     CLN__STD.NTSCInt( _
                        IIf(vScrollNotizie.Value * _
                           -1 > 0, 0, vScrollNotizie.Value * _
                        -1)) * 5
               Me.Refresh()
            End If

         End If

      Catch ex As Exception
         Dim strProcName As String
         strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try

   End Sub

   Public Overridable Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
      Try
         oParent.Close()
      Catch ex As Exception
         Dim strProcName As String
         strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   ''' <summary>
   ''' Does nothing in the grid layout, whose scroll controls no longer exist.
   ''' </summary>
   Public Overridable Sub POST_AggiornamentoInterfaccia(ByVal sender As Object, ByRef e As NTSEventArgs)
      Try
         If CLN__STD.IsBis() Then
            Exit Sub
         End If

         Dim lVisibleHeight As Integer = 0
         For i As Integer = 0 To pnNotizieScroll.Controls.Count - 1
            If pnNotizieScroll.Controls.Item(i).GetType.ToString.IndexOf("XXMESS") > -1 Then
               lVisibleHeight = lVisibleHeight + pnNotizieScroll.Controls.Item(i).Height
            End If
         Next i

         pnNotizieScroll.Height = lVisibleHeight
         If pnNotizieScroll.Height > pnNotizieFill.Height Then
            ' Equivalent to narrowing only when the panel is at least as wide as the host, as in
            ' GetNotizie.
            If Not pnNotizieScroll.Width >= pnNotizieFill.Width Then
            Else
               pnNotizieScroll.Width = pnNotizieFill.Width - vScrollNotizie.Width
            End If
            vScrollNotizie.Maximum = CLN__STD.NTSCInt(Math.Ceiling((pnNotizieScroll.Height - pnNotizieFill.Height) / 5) + 9)
            vScrollNotizie.Visible = True
         Else
            pnNotizieScroll.Width = pnNotizieFill.Width
            pnNotizieScroll.Height = pnNotizieFill.Height
            ' Unlike GetNotizie, when the content fits this also resets Top and the scrollbar
            ' value so the panel is not left scrolled out of view after posts shrink or the host
            ' grows.
            pnNotizieScroll.Top = 0
            vScrollNotizie.Value = vScrollNotizie.Minimum
            vScrollNotizie.Visible = False
         End If

      Catch ex As Exception
         Dim strProcName As String
         strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   ''' <summary>
   ''' Any resize of the outer panel reruns the height and scrollbar calculation; e is passed as
   ''' Nothing.
   ''' </summary>
   Public Overridable Sub pnAll_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnAll.SizeChanged
      Try
         POST_AggiornamentoInterfaccia(pnAll, Nothing)
      Catch ex As Exception
         Dim strProcName As String
         strProcName = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try

   End Sub
#End Region

End Class
