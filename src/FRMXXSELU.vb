' Lets the user search relations, tick them in one grid and collect them into a second grid of
' chosen rows, then hands that table back to the caller. Init stores the menu, app and call
' parameters and builds the controls. Load fills the list combo, sets up the grids and binds
' dttSel. Changing the search text or the list re-runs CercaRelazioni, which replaces dttUtenti
' and creates dttSel as an empty copy of its schema only if dttSel is still Nothing. The Add and
' Remove buttons move ticked rows between the two tables, and OK or Esci writes the outcome into
' oCallParams.ctlPar1 before closing.
Option Strict Off
Option Explicit On

Imports NTSBusinessTransaction
Imports SytaVan.CLN__STD
Imports DevExpress.XtraGrid.Views.Base
Imports BNXXSOCI

Public Class FRMXXSELU

    ''' <summary>
    ''' Entity set by InitEntity; its RemoteEvent is routed to GestisciEventiEntity.
    ''' </summary>
    Public oCleSoci As CLEXXSOCI
    ''' <summary>
    ''' Caller's parameter object: bPar1 is read on OK to demand exactly one chosen row, and ctlPar1
    ''' receives dttSel on OK or Nothing on Esci.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Current search result, replaced by every CercaRelazioni call and extended there with the
    ''' xx_selrel, xx_descrel, xx_selsel and xx_descsel columns.
    ''' </summary>
    Public dttUtenti As DataTable
    ''' <summary>
    ''' Accumulated choice. It is created once as a Clone of dttUtenti, so it shares that schema and
    ''' keeps its rows across later searches.
    ''' </summary>
    Public dttSel As datatable


    Public dcUtenti As New BindingSource
    Public dcSel As New BindingSource


    ''' <summary>
    ''' Ditta falls back to oApp.Ditta when empty. InitializeComponent runs here rather than in a
    ''' constructor, so the controls exist only after Init. MinimumSize is pinned to the designer
    ''' size so the form cannot shrink below it.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        InitializeComponent()

        Me.MinimumSize = Me.Size

        Return True
    End Function

    Overridable Sub InitEntity(ByVal cleSoci As CLEXXSOCI)

        Try

            oCleSoci = cleSoci
            AddHandler oCleSoci.RemoteEvent, AddressOf GestisciEventiEntity

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' The check columns use "S" and "N" as their checked and unchecked values, which are the same
    ''' strings that the Select filters and loops below test and write. Both grids allow updates
    ''' only, so rows enter or leave the tables solely through the buttons.
    ''' </summary>
    Overridable Sub InitControls()

        InitControlsBeginEndInit(Me, False)
        Try
            Me.grvSelect.NTSSetParam(oMenu, oApp.Tr(Me, 129851911654869832, "Seleziona"))
            Me.xx_descsel.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129851923456992152, "Utenti selezionati"), 0, True)
            Me.xx_selsel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 129851923463866932, "Sel."), "S", "N")

            Me.grvUser.NTSSetParam(oMenu, oApp.Tr(Me, 129851911655651057, "Utenti"))
            Me.xx_descrel.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129851911655807302, "Relazioni trovate"), 0, True)
            Me.xx_selrel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 129851911655963547, "Sel."), "S", "N")
            Me.Cblista.NTSSetParam(oApp.Tr(Me, 129851911658619712, "Lista"))
            Me.edCerca.NTSSetParam(oMenu, oApp.Tr(Me, 129851911659088447, "Cerca"), 0)

            Me.grvSelect.NTSAllowDelete = False
            Me.grvSelect.NTSAllowInsert = False
            Me.grvSelect.NTSAllowUpdate = True
            Me.grvUser.NTSAllowDelete = False
            Me.grvUser.NTSAllowInsert = False
            Me.grvUser.NTSAllowUpdate = True

            Me.NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

#Region "Inizializzazione"

    ''' <summary>
    ''' Builds the list combo from SocialCercaListe. After the renames, "val" holds the list code
    ''' and "cod" holds the description shown to the user. If the call leaves dtt Nothing, the first
    ''' rename throws and GestError handles it, so the combo gets no data source.
    ''' </summary>
    Overridable Sub CaricaCombo()

        Dim dtt As datatable = Nothing

        Try
            oMenu.SocialCercaListe(dtt)
            dtt.Columns.Item("tb_codsuli").ColumnName = "val"
            dtt.Columns.Item("tb_dessuli").ColumnName = "cod"
            ' Each row is inserted at index 0, so the first blank row moves to index 1. Row 0
            ' becomes value 0 ("Tutte") and row 1 becomes value -1 ("Nessuna lista"), both ahead
            ' of the real lists.
            dtt.Rows.InsertAt(dtt.NewRow, 0)
            dtt.Rows.InsertAt(dtt.NewRow, 0)
            dtt.Rows.Item(0).Item("val") = 0
            dtt.Rows.Item(0).Item("cod") = oApp.Tr(Me, 129851900061959567, "Tutte")
            dtt.Rows.Item(1).Item("val") = -1
            dtt.Rows.Item(1).Item("cod") = oApp.Tr(Me, 129851900217423342, "Nessuna lista")
            dtt.AcceptChanges()

            Me.CbLista.DataSource = dtt
            Me.Cblista.ValueMember = "val"
            Me.Cblista.DisplayMember = "cod"


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub
#End Region

#Region "FORM ROUTINES"

#Region "Gestione Form"
    ''' <summary>
    ''' The combo is filled before InitControls sets its caption. dcSel is bound to whatever dttSel
    ''' holds at this point.
    ''' </summary>
    Overridable Sub FRMXXSELU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            CaricaCombo()
            InitControls()

            Me.cmdAdd.Appearance.BackColor = oMenu.oSocialColorButton
            Me.cmdRemove.Appearance.BackColor = oMenu.oSocialColorButton

            dcSel.DataSource = dttSel


            grSelect.DataSource = dcSel
            ' Each description column gets the grid width minus its check column and a 35-pixel
            ' margin. For example, a 400-pixel grid with a 40-pixel check column leaves 325.
            Me.xx_descrel.Width = Me.grUser.Width - Me.xx_selrel.Width - 35
            Me.xx_descsel.Width = Me.grSelect.Width - Me.xx_selsel.Width - 35


            GctlSetRoules()

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

#End Region

#Region "Distinzione Pulsanti"

    ''' <summary>
    ''' The colour is restored only when the button still shows the hover colour, so a button
    ''' carrying any other colour is left alone.
    ''' </summary>
    Overridable Sub PULSANTI_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.MouseLeave, cmdAdd.MouseLeave, cmdDeselSel.MouseLeave, cmdDeselUser.MouseLeave, cmdOk.MouseLeave, cmdEsci.MouseLeave, cmdSelSel.MouseLeave, cmdSelUser.MouseLeave

        Try

            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton
            End If

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    Overridable Sub PULSANTI_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.MouseEnter, cmdRemove.MouseEnter, cmdDeselSel.MouseEnter, cmdDeselUser.MouseEnter, cmdOk.MouseEnter, cmdEsci.MouseEnter, cmdSelSel.MouseEnter, cmdSelUser.MouseEnter

        Try

            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver
            End If

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

#End Region

#Region "Funzione Clienti"
    ''' <summary>
    ''' Both this handler and the combo handler re-query with the current text and list value.
    ''' NTSCInt turns SelectedValue into 0 for all lists, -1 for no list, or a specific list code.
    ''' </summary>
    Overridable Sub edCerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCerca.TextChanged


        Try

            CercaRelazioni(Me.edCerca.Text, NTSCInt(Me.cbLista.SelectedValue))

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    Overridable Sub cbLista_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLista.SelectedValueChanged


        Try

            CercaRelazioni(Me.edCerca.Text, NTSCInt(Me.cbLista.SelectedValue))

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' The grid view is enabled only while focus sits on one of the two check columns; focusing any
    ''' other column disables it.
    ''' </summary>
    Overridable Sub GRIGLIE_NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles grvSelect.NTSFocusedColumnChanged, grvUser.NTSFocusedColumnChanged

        Try

            If e.FocusedColumn.Name = "xx_selrel" Or e.FocusedColumn.Name = "xx_selsel" Then
                CType(sender, NTSGridView).Enabled = True
            Else
                CType(sender, NTSGridView).Enabled = False
            End If

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the ticked search rows into dttSel, skipping any row whose opNome, compared as a
    ''' string, is already present. For example, with A and B ticked and B already chosen, only A is
    ''' appended.
    ''' </summary>
    Overridable Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim row() As datarow
        Dim i As Integer
        Dim trovato As Boolean

        Try

            row = dttUtenti.Select("xx_selrel = 'S'")
            For i = 0 To row.Length - 1
                trovato = False
                For x As Integer = 0 To dttSel.Rows.Count - 1

                    If NTSCStr(dttSel.Rows(x).Item("opNome")) = NTSCStr(row(i).Item("opNome")) Then
                        trovato = True
                        Exit For
                    End If
                Next
                If Not trovato Then
                    dttSel.Rows.Add()
                    ' The ItemArray copy depends on dttSel having the same column layout as
                    ' dttUtenti, which the Clone in CercaRelazioni provides. The copy carries
                    ' xx_selrel = 'S' because the ticks are cleared only afterwards.
                    dttSel.Rows(dttSel.Rows.Count - 1).ItemArray = row(i).ItemArray
                End If


            Next
            dttSel.AcceptChanges()

            ' The ticks on the search grid are cleared only after copying, so the same rows are
            ' not added again on the next click.
            For i = 0 To row.Length - 1
                row(i).Item("xx_selrel") = "N"
            Next

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    Overridable Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim row() As datarow
        Dim i As Integer


        Try

            ' Select returns a fixed array, so deleting inside the loop does not skip rows.
            ' AcceptChanges then physically removes the rows marked as deleted.
            row = dttSel.Select("xx_selsel = 'S'")
            For i = 0 To row.Length - 1
                row(i).Delete()

            Next
            dttSel.AcceptChanges()


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub
    ''' <summary>
    ''' Ticks every chosen row so that a following Remove clears the whole selection.
    ''' </summary>
    Overridable Sub cmdSelSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelSel.Click
        Dim i As Integer

        Try

            For i = 0 To dttSel.Rows.Count - 1
                dttSel.Rows(i).Item("xx_selsel") = "S"

            Next


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    Overridable Sub cmdDeselSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeselSel.Click
        Dim i As Integer


        Try

            For i = 0 To dttSel.Rows.Count - 1
                dttSel.Rows(i).Item("xx_selsel") = "N"

            Next


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub
    ''' <summary>
    ''' Clears every tick in the search result without touching dttSel.
    ''' </summary>
    Overridable Sub cmdDeselUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeselUser.Click
        Dim i As Integer


        Try

            For i = 0 To dttUtenti.Rows.Count - 1
                dttUtenti.Rows(i).Item("xx_selrel") = "N"

            Next


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    Overridable Sub cmdSelUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelUser.Click
        Dim i As Integer

        Try

            For i = 0 To dttUtenti.Rows.Count - 1
                dttUtenti.Rows(i).Item("xx_selrel") = "S"

            Next


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub

    ''' <summary>
    ''' A Nothing in ctlPar1 tells the caller that the selection was cancelled.
    ''' </summary>
    Overridable Sub cmdEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsci.Click

        Try


            oCallParams.ctlPar1 = Nothing
            Me.Close()


        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Sub
    Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try
            ' In single-choice mode (bPar1), zero rows or two or more rows show the message and
            ' keep the form open.
            If oCallParams.bPar1 And dttSel.Rows.Count <> 1 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129969499103154701, "Questo tipo di selezione prevede la scelta di un singolo operatore"))
                Exit Sub
            End If
            ' The table itself is handed over, so the caller sees the rows currently in dttSel.
            oCallParams.ctlPar1 = dttSel
            Me.Close()

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try



    End Sub
#End Region

#End Region

#Region "ROUTINES"
    ''' <summary>
    ''' Returns False when the query leaves dttUtenti Nothing, and also after a handled exception,
    ''' because the Catch path ends without a Return and the Boolean default is False.
    ''' </summary>
    Overridable Function CercaRelazioni(ByVal strCerca As String, ByVal lLista As Integer) As Boolean

        Try

            oMenu.SocialCercaRelazioni(strCerca, False, lLista, dttUtenti)

            If dttUtenti Is Nothing Then
                Return False
            End If
            ' Columns.Add with only a name creates String columns, which hold the 'S'/'N' flags
            ' and the descriptions.
            Me.dttUtenti.Columns.Add("xx_selrel")
            Me.dttUtenti.Columns.Add("xx_descrel")
            Me.dttUtenti.Columns.Add("xx_selsel")
            Me.dttUtenti.Columns.Add("xx_descsel")

            For i As Integer = 0 To dttUtenti.Rows.Count - 1
                dttUtenti.Rows(i).Item("xx_selrel") = "N"
                ' Both description columns join opDescont and opDescont2 with a single space. For
                ' example, "AB" and "CD" give "AB CD", and an empty second part leaves a trailing
                ' space.
                dttUtenti.Rows(i).Item("xx_descrel") = NTSCStr(dttUtenti.Rows(i).Item("opDescont")) & " " & NTSCStr(dttUtenti.Rows(i).Item("opDescont2"))
                dttUtenti.Rows(i).Item("xx_selsel") = "N"
                dttUtenti.Rows(i).Item("xx_descsel") = NTSCStr(dttUtenti.Rows(i).Item("opDescont")) & " " & NTSCStr(dttUtenti.Rows(i).Item("opDescont2"))
            Next

            Me.dcUtenti.DataSource = Me.dttUtenti
            Me.grUser.DataSource = Me.dcUtenti
            ' Clone copies the schema but no rows, so the first search yields an empty dttSel that
            ' already has the four helper columns. Later searches keep the existing dttSel.
            If dttSel Is Nothing Then
                dttSel = dttUtenti.Clone
            End If

            Return True

        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Function

#End Region


End Class
