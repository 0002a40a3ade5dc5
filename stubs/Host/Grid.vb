' Stand-in for the ERP host's grid (DevExpress-like grid control, view and columns) over a WinForms
' DataGridView bound to the grid's DataSource. Not the real host.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace SytaVan

    ''' <summary>The grid control: a DataGridView showing the rows of its DataSource (a BindingSource, a DataTable
    ''' or a DataSet, whose first table is shown) through the columns of its main view.</summary>
    Public Class NTSGrid
        Inherits UserControl
        Implements ISupportInitialize, INTSZoom

        Public Class NTSGridNavigator
            Public Property Name As String = ""
        End Class

        Friend ReadOnly dgv As New DataGridView
        Private oDataSource As Object
        Private oBs As BindingSource
        Private bSync As Boolean
        Private oMainView As BaseView
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property EmbeddedNavigator As New NTSGridNavigator

        Public Sub New()
            dgv.Dock = DockStyle.Fill
            dgv.AutoGenerateColumns = False
            dgv.MultiSelect = False
            Controls.Add(dgv)
            AddHandler dgv.CurrentCellChanged, AddressOf dgv_CurrentCellChanged
            AddHandler dgv.CellContentClick, AddressOf Spunta
            AddHandler dgv.KeyUp, Sub(s As Object, k As KeyEventArgs) If k.KeyCode = Keys.Space Then Spunta(s, EventArgs.Empty)
        End Sub

        ''' <summary>A tick (click or space) reaches the bound row as soon as it is made, as in the host's grid: Mono's
        ''' check cell only keeps it in the cell until the row is left.</summary>
        Private Sub Spunta(ByVal sender As Object, ByVal e As EventArgs)
            If Not TypeOf dgv.CurrentCell Is DataGridViewCheckBoxCell OrElse Not dgv.IsCurrentCellInEditMode Then Return
            dgv.EndEdit()
            If TypeOf dgv.CurrentRow.DataBoundItem Is DataRowView Then DirectCast(dgv.CurrentRow.DataBoundItem, DataRowView).EndEdit()
        End Sub

        ''' <summary>A BindingSource is not given to the DataGridView: Mono's grid, bound to a BindingSource whose
        ''' DataSource is replaced, repositions on the BindingSource's old position (announced before the reset) and
        ''' throws. The grid shows the BindingSource's list, is bound again when that list changes, and the focused
        ''' row and the BindingSource's Position follow each other.</summary>
        Public Property DataSource As Object
            Get
                Return oDataSource
            End Get
            Set(ByVal value As Object)
                If oBs IsNot Nothing Then
                    RemoveHandler oBs.ListChanged, AddressOf bs_ListChanged
                    RemoveHandler oBs.PositionChanged, AddressOf bs_PositionChanged
                End If
                oDataSource = value
                oBs = TryCast(value, BindingSource)
                If oBs IsNot Nothing Then
                    AddHandler oBs.ListChanged, AddressOf bs_ListChanged
                    AddHandler oBs.PositionChanged, AddressOf bs_PositionChanged
                End If
                Collega()
            End Set
        End Property

        Private Sub Collega()
            Dim ds As DataSet = TryCast(oDataSource, DataSet)
            Dim oLista As Object = If(oBs IsNot Nothing, oBs.List, If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0), oDataSource))
            If dgv.DataSource IsNot oLista Then dgv.DataSource = oLista
            bs_PositionChanged(oBs, EventArgs.Empty)
        End Sub

        Private Sub bs_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.Reset OrElse e.ListChangedType >= ListChangedType.PropertyDescriptorAdded Then Collega()
        End Sub

        Private Sub bs_PositionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If bSync OrElse oBs Is Nothing OrElse oBs.Position < 0 Then Return
            If dgv.CurrentCell Is Nothing OrElse dgv.CurrentCell.RowIndex <> oBs.Position Then FocusRiga(oBs.Position)
        End Sub

        Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If bSync OrElse oBs Is Nothing OrElse dgv.CurrentCell Is Nothing OrElse dgv.CurrentCell.RowIndex >= oBs.Count Then Return
            bSync = True
            Try
                oBs.Position = dgv.CurrentCell.RowIndex
            Finally
                bSync = False
            End Try
        End Sub

        ''' <summary>Focuses row nRiga, in the focused column or else the first visible one.</summary>
        Friend Sub FocusRiga(ByVal nRiga As Integer)
            If nRiga < 0 OrElse nRiga >= dgv.Rows.Count Then Return
            Dim nCol As Integer = If(dgv.CurrentCell IsNot Nothing, dgv.CurrentCell.ColumnIndex, -1)
            If nCol < 0 OrElse Not dgv.Columns(nCol).Visible Then
                Dim cPrima As DataGridViewColumn = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                If cPrima Is Nothing Then Return
                nCol = cPrima.Index
            End If
            dgv.CurrentCell = dgv.Rows(nRiga).Cells(nCol)
        End Sub

        Public Property MainView As BaseView
            Get
                Return oMainView
            End Get
            Set(ByVal value As BaseView)
                oMainView = value
                Dim grv As NTSGridView = TryCast(value, NTSGridView)
                If grv IsNot Nothing AndAlso grv.GridControl IsNot Me Then grv.GridControl = Me
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
        End Sub

        ''' <summary>The zoom of the focused column (its NTSSetParamZoom, or the zoom of its table).</summary>
        Public ReadOnly Property NTSNomeZoom As String Implements INTSZoom.NTSNomeZoom
            Get
                Dim grv As NTSGridView = TryCast(oMainView, NTSGridView)
                Dim gc As NTSGridColumn = If(grv Is Nothing, Nothing, TryCast(grv.FocusedColumn, NTSGridColumn))
                If gc Is Nothing Then Return ""
                Return If(gc.NTSZoom <> "", gc.NTSZoom, ZoomTabella(gc.NTSTabella))
            End Get
        End Property

        ''' <summary>The focused cell's value; a value chosen in the zoom is written into an editable cell.</summary>
        Public Property NTSValoreZoom As String Implements INTSZoom.NTSValoreZoom
            Get
                If dgv.CurrentCell Is Nothing Then Return ""
                Return NTSCStr(dgv.CurrentCell.Value)
            End Get
            Set(ByVal value As String)
                If dgv.CurrentCell Is Nothing OrElse dgv.CurrentCell.ReadOnly Then Return
                dgv.CurrentCell.Value = value
            End Set
        End Property
    End Class

    ''' <summary>The columns of a view; adding one makes the view show it.</summary>
    Public Class NTSGridColumns
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly oView As NTSGridView
        Public Sub New(ByVal view As NTSGridView)
            oView = view
        End Sub
        Public Sub AddRange(ByVal a() As GridColumn)
            For Each c As GridColumn In a
                Items.Add(c)
                c.oView = oView
            Next
            oView.Ricostruisci()
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            MyBase.InsertItem(index, item)
            item.oView = oView
            oView.Ricostruisci()
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal strName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = strName OrElse c.FieldName = strName)
            End Get
        End Property
    End Class

    ''' <summary>The view of a grid: which fields it shows, how, whether they can be edited, and the focused row.</summary>
    Public Class NTSGridView
        Inherits BaseView
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Public Class NTSOptionsBehavior
            Public Property Editable As Boolean = True
        End Class
        Public Class NTSOptionsCustomization
            Public Property AllowRowSizing As Boolean
        End Class
        Public Class NTSOptionsFilter
            Public Property AllowFilterEditor As Boolean = True
        End Class
        Public Class NTSOptionsNavigation
            ''' <summary>
            ''' EnterMoveNextColumn is only stored, so Enter never moves focus to the next cell of
            ''' the row. DevExpress's GridView moves to the next column on Enter while this option
            ''' is True.
            ''' </summary>
            Public Property EnterMoveNextColumn As Boolean
            Public Property UseTabKey As Boolean = True
        End Class
        Public Class NTSOptionsSelection
            Public Property EnableAppearanceFocusedRow As Boolean = True
        End Class
        Public Class NTSOptionsView
            Public Property ColumnAutoWidth As Boolean = True
            Public Property EnableAppearanceEvenRow As Boolean
            Public Property NewItemRowPosition As DevExpress.XtraGrid.Views.Grid.NewItemRowPosition
            Public Property ShowFilterPanelMode As ShowFilterPanelMode
            ''' <summary>
            ''' ShowGroupPanel is only stored, and no group panel is ever drawn. DevExpress's
            ''' GridView shows the group panel above the column headers while this option is True.
            ''' </summary>
            Public Property ShowGroupPanel As Boolean = True
        End Class
        Public Class NTSGridAppearance
            Public ReadOnly Property FocusedCell As New DevExpress.Utils.AppearanceObject
        End Class

        Private oGrid As NTSGrid
        Private bInInit As Boolean
        Private bEnabled As Boolean = True
        ''' <summary>
        ''' The rows start 20 pixels tall here. DevExpress's GridView.RowHeight defaults to -1,
        ''' which sizes the rows to their content.
        ''' </summary>
        Private nRowHeight As Integer = 20
        Private nMinRowHeight As Integer
        Private nRigaFocus As Integer = InvalidRowHandle
        Private oColonnaFocus As GridColumn
        Private oMenu As CLE__MENU
        Public ReadOnly Property Columns As NTSGridColumns
        Public ReadOnly Property Appearance As New NTSGridAppearance
        Public ReadOnly Property OptionsBehavior As New NTSOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New NTSOptionsCustomization
        Public ReadOnly Property OptionsFilter As New NTSOptionsFilter
        Public ReadOnly Property OptionsNavigation As New NTSOptionsNavigation
        Public ReadOnly Property OptionsSelection As New NTSOptionsSelection
        Public ReadOnly Property OptionsView As New NTSOptionsView
        Public Property ActiveFilterEnabled As Boolean = True
        Public Property CustomizationFormBounds As Rectangle
        Public Property GroupFooterShowMode As DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode
        Public Property GroupPanelText As String = ""
        Private bAllowDelete As Boolean = True
        Private bAllowInsert As Boolean = True
        Public Property NTSAllowDelete As Boolean
            Get
                Return bAllowDelete
            End Get
            Set(ByVal value As Boolean)
                bAllowDelete = value
                AggiornaModifica()
            End Set
        End Property
        Public Property NTSAllowInsert As Boolean
            Get
                Return bAllowInsert
            End Get
            Set(ByVal value As Boolean)
                bAllowInsert = value
                AggiornaModifica()
            End Set
        End Property
        Public Property NTSAllowUpdate As Boolean = True
        Public Property NTSMenuContext As Object

        Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As RowAllowEventArgs)
        Public Event NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)
        Public Event NTSFocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

        Public Sub New()
            Columns = New NTSGridColumns(Me)
        End Sub

        Public Property GridControl As NTSGrid
            Get
                Return oGrid
            End Get
            Set(ByVal value As NTSGrid)
                If oGrid IsNot Nothing Then
                    RemoveHandler oGrid.dgv.CurrentCellChanged, AddressOf dgv_CurrentCellChanged
                    RemoveHandler oGrid.dgv.RowValidating, AddressOf dgv_RowValidating
                End If
                oGrid = value
                If oGrid Is Nothing Then Return
                AddHandler oGrid.dgv.CurrentCellChanged, AddressOf dgv_CurrentCellChanged
                AddHandler oGrid.dgv.RowValidating, AddressOf dgv_RowValidating
                If oGrid.MainView IsNot Me Then oGrid.MainView = Me
                Ricostruisci()
            End Set
        End Property

        ''' <summary>Whether the cells can be edited: the forms enable the view while an editable column has focus.</summary>
        Public Property Enabled As Boolean
            Get
                Return bEnabled
            End Get
            Set(ByVal value As Boolean)
                bEnabled = value
                AggiornaModifica()
            End Set
        End Property

        ''' <summary>The height of the rows: RowHeight, at least MinRowHeight.</summary>
        Public Property RowHeight As Integer
            Get
                Return nRowHeight
            End Get
            Set(ByVal value As Integer)
                nRowHeight = value
                AltezzaRighe()
            End Set
        End Property

        Public Property MinRowHeight As Integer
            Get
                Return nMinRowHeight
            End Get
            Set(ByVal value As Integer)
                nMinRowHeight = value
                AltezzaRighe()
            End Set
        End Property

        ''' <summary>Gives the rows their height, never less than one line of the grid's font: Mono draws a cell's
        ''' text only when a whole line fits in the cell (its height less 2 pixels and the text's padding).</summary>
        Private Sub AltezzaRighe()
            If oGrid Is Nothing OrElse Math.Max(nRowHeight, nMinRowHeight) <= 0 Then Return
            Dim dgv As DataGridView = oGrid.dgv
            Dim nTesto As Integer = TextRenderer.MeasureText("Wg", If(dgv.DefaultCellStyle.Font, dgv.Font)).Height + 4
            dgv.RowTemplate.Height = Math.Max(Math.Max(nRowHeight, nMinRowHeight), nTesto)
            For Each r As DataGridViewRow In dgv.Rows
                r.Height = dgv.RowTemplate.Height
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            bInInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            bInInit = False
            Ricostruisci()
        End Sub

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String)
            oMenu = Menu
            If oGrid IsNot Nothing Then oGrid.AccessibleName = strCaption
        End Sub

        ''' <summary>The handle (index) of the focused row; InvalidRowHandle when none.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                ' The handle returned is the DataGridView row index, so it follows the on-screen
                ' order after a header sort, and the new-row line gets an ordinary index one past
                ' the last data row. In DevExpress, a row handle belongs to a data row whatever
                ' the sort order, and the new item row has its own negative handle
                ' (GridControl.NewItemRowHandle).
                If oGrid Is Nothing OrElse oGrid.dgv.CurrentCell Is Nothing Then Return InvalidRowHandle
                Return oGrid.dgv.CurrentCell.RowIndex
            End Get
            Set(ByVal value As Integer)
                If oGrid IsNot Nothing Then oGrid.FocusRiga(value)
            End Set
        End Property

        Public ReadOnly Property FocusedColumn As GridColumn
            Get
                Return oColonnaFocus
            End Get
        End Property

        ''' <summary>The DataRow of the focused row (Nothing when no row, or the new-row line, is focused).</summary>
        Public Function NTSGetCurrentDataRow() As DataRow
            If oGrid Is Nothing OrElse oGrid.dgv.CurrentRow Is Nothing Then Return Nothing
            Dim drv As DataRowView = TryCast(oGrid.dgv.CurrentRow.DataBoundItem, DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        ''' <summary>Deletes the focused row from the binding source, after asking when bChiedi; drDeleted gets the row.</summary>
        Public Function NTSDeleteRigaCorrente(ByVal bs As BindingSource, ByVal bChiedi As Boolean, ByRef drDeleted As DataRow) As Boolean
            Dim dr As DataRow = NTSGetCurrentDataRow()
            If dr Is Nothing OrElse Not NTSAllowDelete Then Return False
            If bChiedi AndAlso oMenu IsNot Nothing AndAlso oMenu.App IsNot Nothing Then
                If oMenu.App.MsgBoxInfoYesNo_DefNo("Cancellare la riga corrente?") <> DialogResult.Yes Then Return False
            End If
            drDeleted = dr
            ' Focus leaves the last row before it goes, so that Mono's grid does not land on (and add) its new row.
            Dim nRiga As Integer = oGrid.dgv.CurrentCell.RowIndex
            If nRiga = oGrid.dgv.Rows.Count - If(oGrid.dgv.AllowUserToAddRows, 2, 1) Then
                If nRiga > 0 Then oGrid.FocusRiga(nRiga - 1) Else oGrid.dgv.CurrentCell = Nothing
            End If
            dr.Delete()
            Return True
        End Function

        ''' <summary>Shows again the focused row after its values were restored in the data.</summary>
        Public Sub NTSRipristinaRigaCorrenteAfter()
            If oGrid Is Nothing Then Return
            Dim bs As BindingSource = TryCast(oGrid.DataSource, BindingSource)
            If bs IsNot Nothing Then bs.ResetCurrentItem()
            oGrid.dgv.Refresh()
        End Sub

        ''' <summary>Builds the DataGridView's columns from the view's columns (VisibleIndex order) and options.</summary>
        Friend Sub Ricostruisci()
            If bInInit OrElse oGrid Is Nothing Then Return
            Dim dgv As DataGridView = oGrid.dgv
            dgv.Columns.Clear()
            For Each gc As GridColumn In Columns.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
                Dim nc As NTSGridColumn = TryCast(gc, NTSGridColumn)
                Dim col As DataGridViewColumn
                If nc IsNot Nothing AndAlso nc.strCheckValue IsNot Nothing Then
                    col = New DataGridViewCheckBoxColumn With {.CellTemplate = New NTSCheckCell, .TrueValue = nc.strCheckValue, .FalseValue = nc.strUnCheckValue, .ThreeState = False}
                Else
                    col = New DataGridViewTextBoxColumn With {.CellTemplate = New NTSTextCell}
                    If nc IsNot Nothing AndAlso nc.nMaxLen > 0 Then DirectCast(col, DataGridViewTextBoxColumn).MaxInputLength = nc.nMaxLen
                End If
                col.Name = If(gc.Name <> "", gc.Name, gc.FieldName)
                col.DataPropertyName = gc.FieldName
                col.HeaderText = gc.Caption
                col.Visible = gc.Visible AndAlso gc.VisibleIndex >= 0
                If gc.Width > 0 Then col.Width = gc.Width
                If gc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False Then col.SortMode = DataGridViewColumnSortMode.NotSortable
                If gc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap OrElse (nc IsNot Nothing AndAlso nc.bMemo) Then
                    col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End If
                If nc IsNot Nothing AndAlso nc.strFormato <> "" Then col.DefaultCellStyle.Format = nc.strFormato
                dgv.Columns.Add(col)
                gc.dgvCol = col
            Next
            dgv.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            If OptionsView.EnableAppearanceEvenRow Then dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            If Appearance.FocusedCell.Options.UseBackColor Then dgv.DefaultCellStyle.SelectionBackColor = Appearance.FocusedCell.BackColor
            dgv.SelectionMode = If(OptionsSelection.EnableAppearanceFocusedRow, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            dgv.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
            dgv.StandardTab = Not OptionsNavigation.UseTabKey
            AltezzaRighe()
            AggiornaModifica()
        End Sub

        ''' <summary>Which columns can be edited, and whether rows can be added or deleted.</summary>
        Friend Sub AggiornaModifica()
            If oGrid Is Nothing Then Return
            Dim bModifica As Boolean = bEnabled
            For Each gc As GridColumn In Columns
                If gc.dgvCol Is Nothing Then Continue For
                Dim nc As NTSGridColumn = TryCast(gc, NTSGridColumn)
                gc.dgvCol.ReadOnly = Not (bModifica AndAlso gc.OptionsColumn.AllowEdit AndAlso Not gc.OptionsColumn.ReadOnly AndAlso (nc Is Nothing OrElse nc.Enabled))
            Next
            oGrid.dgv.AllowUserToAddRows = bEnabled AndAlso OptionsBehavior.Editable AndAlso NTSAllowInsert AndAlso OptionsView.NewItemRowPosition <> DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            oGrid.dgv.AllowUserToDeleteRows = bEnabled AndAlso OptionsBehavior.Editable AndAlso NTSAllowDelete
        End Sub

        Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim nRiga As Integer = FocusedRowHandle
            Dim oCol As GridColumn = Nothing
            If oGrid.dgv.CurrentCell IsNot Nothing Then
                Dim c As DataGridViewColumn = oGrid.dgv.CurrentCell.OwningColumn
                oCol = Columns.FirstOrDefault(Function(gc) gc.dgvCol Is c)
            End If
            If nRiga <> nRigaFocus Then
                Dim nPrima As Integer = nRigaFocus
                nRigaFocus = nRiga
                RaiseEvent NTSFocusedRowChanged(Me, New FocusedRowChangedEventArgs(nPrima, nRiga))
            End If
            ' Losing the focus altogether (an emptied or rebound grid) focuses no new column: no event.
            If oCol IsNot oColonnaFocus AndAlso oCol IsNot Nothing Then
                Dim oPrima As GridColumn = oColonnaFocus
                oColonnaFocus = oCol
                RaiseEvent NTSFocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(oPrima, oCol))
            End If
        End Sub

        Private Sub dgv_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If Not oGrid.dgv.IsCurrentRowDirty Then Return
            Dim ea As New RowAllowEventArgs(e.RowIndex)
            RaiseEvent NTSBeforeRowUpdate(Me, ea)
            If Not ea.Allow Then e.Cancel = True
        End Sub
    End Class

    ''' <summary>The cell of a check column whose values are a pair of strings (TrueValue/FalseValue): shows the value
    ''' as ticked or not and writes back the string of the state chosen. Mono's own check box cell compares neither
    ''' with the pair: it draws and toggles Boolean values only, and would write "True"/"False" into the data.</summary>
    Friend Class NTSCheckCell
        Inherits DataGridViewCheckBoxCell
        Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
            Dim v As Object = MyBase.GetValue(rowIndex)
            If TrueValue Is Nothing OrElse TypeOf v Is Boolean OrElse TypeOf v Is CheckState Then Return v
            Return NTSCStr(v) = NTSCStr(TrueValue)
        End Function
        Protected Overrides Function SetValue(ByVal rowIndex As Integer, ByVal value As Object) As Boolean
            If TrueValue IsNot Nothing AndAlso (TypeOf value Is Boolean OrElse TypeOf value Is CheckState) Then
                value = If(value.Equals(True) OrElse value.Equals(CheckState.Checked), TrueValue, FalseValue)
            End If
            Return MyBase.SetValue(rowIndex, value)
        End Function
    End Class

    ''' <summary>The cell of a text column: a column that does not wrap shows its text on one line (Mono's own text cell
    ''' wraps whenever the row is tall enough, whatever the cell style's WrapMode).</summary>
    Friend Class NTSTextCell
        Inherits DataGridViewTextBoxCell
        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer,
                                      ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String,
                                      ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            Dim bTesto As Boolean = (paintParts And DataGridViewPaintParts.ContentForeground) <> 0
            If cellStyle.WrapMode = DataGridViewTriState.True OrElse IsInEditMode OrElse Not bTesto Then
                MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
                Return
            End If
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim nFlags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix
            Select Case cellStyle.Alignment
                Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                    nFlags = nFlags Or TextFormatFlags.Right
                Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                    nFlags = nFlags Or TextFormatFlags.HorizontalCenter
            End Select
            Dim bSel As Boolean = (cellState And DataGridViewElementStates.Selected) <> 0
            TextRenderer.DrawText(graphics, NTSCStr(formattedValue), cellStyle.Font, New Rectangle(cellBounds.X, cellBounds.Y, cellBounds.Width - 2, cellBounds.Height - 2),
                                  If(bSel, cellStyle.SelectionForeColor, cellStyle.ForeColor), nFlags)
        End Sub
    End Class

    ''' <summary>A grid column with the host's set-up calls: check (value pair), date, text, table and zoom columns.</summary>
    Public Class NTSGridColumn
        Inherits GridColumn
        Private bEnabled As Boolean = True
        Friend strCheckValue As String
        Friend strUnCheckValue As String
        Friend nMaxLen As Integer
        Friend bMemo As Boolean
        Friend strFormato As String = ""
        Public Property NTSTabella As Integer
        Public Property NTSZoom As String = ""
        Public Property NTSRepositoryComboBox As Object
        Public Property NTSRepositoryItemCheck As Object
        Public Property NTSRepositoryItemMemo As Object
        Public Property NTSRepositoryItemText As Object

        Public Property Enabled As Boolean
            Get
                Return bEnabled
            End Get
            Set(ByVal value As Boolean)
                bEnabled = value
                Dim grv As NTSGridView = TryCast(oView, NTSGridView)
                If grv IsNot Nothing Then grv.AggiornaModifica()
            End Set
        End Property

        Private Sub Imposta(ByVal strCaption As String)
            If strCaption <> "" Then Caption = strCaption
            Dim grv As NTSGridView = TryCast(oView, NTSGridView)
            If grv IsNot Nothing Then grv.Ricostruisci()
        End Sub

        Public Sub NTSSetParamCHK(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal strCheck As String, ByVal strUnCheck As String)
            strCheckValue = strCheck
            strUnCheckValue = strUnCheck
            Imposta(strCaption)
        End Sub

        Public Sub NTSSetParamDATA(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal bNullable As Boolean, ByVal strX As String, ByVal dtMin As Date, ByVal dtMax As Date)
            strFormato = "dd/MM/yyyy"
            Imposta(strCaption)
        End Sub

        ''' <summary>A text column: nMaxLen characters at most (0 = no limit); bMemo shows long text on several lines.</summary>
        Public Sub NTSSetParamSTR(ByRef Menu As CLE__MENU, ByVal strCaption As String, Optional ByVal nMaxLen As Integer = 0, Optional ByVal bNullable As Boolean = False, Optional ByVal bMemo As Boolean = False)
            Me.nMaxLen = nMaxLen
            Me.bMemo = bMemo
            Imposta(strCaption)
        End Sub

        Public Sub NTSSetParamSTRTabe(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal nTabella As Integer, ByVal bNullable As Boolean)
            NTSTabella = nTabella
            Imposta(strCaption)
        End Sub

        Public Sub NTSSetParamZoom(ByVal strZoom As String)
            NTSZoom = strZoom
        End Sub
    End Class

End Namespace
