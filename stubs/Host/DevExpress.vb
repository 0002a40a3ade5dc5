' Stand-in for the DevExpress types that the add-on names: enums, event arguments, appearance and
' look-and-feel objects, editor buttons and the base classes of the host's bars and grids.
' Not DevExpress; only what the add-on uses, over WinForms.

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    ''' <summary>Which values of an appearance are in use.</summary>
    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>The surface that draw events paint on.</summary>
    Public Class GraphicsCache
        Public ReadOnly Property Graphics As Graphics
        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub
    End Class

    ''' <summary>Colours and font of a control part; when it belongs to a control, it is applied to it at once.</summary>
    Public Class AppearanceObject
        Private ReadOnly oOwner As Control
        Private cBack As Color = Color.Empty
        Private cFore As Color = Color.Empty
        Private fFont As Font
        Public Property BackColor2 As Color
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public Sub New()
        End Sub
        Public Sub New(ByVal owner As Control)
            oOwner = owner
        End Sub

        Public Property BackColor As Color
            Get
                Return cBack
            End Get
            Set(ByVal value As Color)
                ' Options.UseBackColor keeps whatever value it had in this stub. In DevExpress,
                ' assigning BackColor also turns UseBackColor on, and the ForeColor and Font
                ' setters below likewise leave UseForeColor and UseFont untouched here.
                cBack = value
                If oOwner Is Nothing Then Return
                Try
                    oOwner.BackColor = value
                Catch ex As ArgumentException
                    ' Transparent on a control that cannot show it: the parent's colour stands in.
                    If oOwner.Parent IsNot Nothing Then oOwner.BackColor = oOwner.Parent.BackColor
                End Try
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return cFore
            End Get
            Set(ByVal value As Color)
                cFore = value
                If oOwner IsNot Nothing Then oOwner.ForeColor = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return If(fFont, If(oOwner IsNot Nothing, oOwner.Font, Control.DefaultFont))
            End Get
            Set(ByVal value As Font)
                fFont = value
                If oOwner IsNot Nothing Then oOwner.Font = value
            End Set
        End Property

        Public Sub DrawBackground(ByVal cache As GraphicsCache, ByVal bounds As Rectangle)
            ' BackColor2 and GradientMode are ignored, so the bounds always get one solid fill.
            ' DevExpress paints a gradient from BackColor to BackColor2 along GradientMode when
            ' BackColor2 is set.
            Using br As New SolidBrush(If(cBack.IsEmpty, SystemColors.Window, cBack))
                cache.Graphics.FillRectangle(br, bounds)
            End Using
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>Arguments of an owner-drawn list entry: the entry's text, where and on what to draw it.</summary>
    Public Class ListBoxDrawItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As Object
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.GraphicsCache
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property Handled As Boolean

        Public Sub New(ByVal oItem As Object, ByVal nIndex As Integer, ByVal g As Graphics, ByVal rcBounds As Rectangle, ByVal oAppearance As DevExpress.Utils.AppearanceObject)
            Item = oItem
            Index = nIndex
            Graphics = g
            Bounds = rcBounds
            Cache = New DevExpress.Utils.GraphicsCache(g)
            Appearance = oAppearance
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        NoBorder = 0
        Simple = 1
        Flat = 2
        HotFlat = 3
        UltraFlat = 4
        Style3D = 5
        Office2003 = 6
        [Default] = 7
    End Enum

    Public Enum ButtonPredefines
        Ellipsis = 0
        Combo = 1
        Glyph = 2
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    ''' <summary>A button of an editor (the drop-down arrow of a combo, the zoom button of a field).</summary>
    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Sub New()
        End Sub
        Public Sub New(ByVal eKind As ButtonPredefines)
            Kind = eKind
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 2
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(ByVal k As Keys)
            Key = k
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
        Public Sub New(ByVal oItem As BarItem, ByVal oLink As BarItemLink)
            Item = oItem
            Link = oLink
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    ''' <summary>A command of a bar manager. Menus and tool bars show it through WinForms tool strip items.</summary>
    Public Class BarItem
        Inherits System.ComponentModel.Component
        Private strCaption As String = ""
        Private bVisible As Boolean = True
        Private imgGlyph As Image
        Friend ReadOnly Voci As New List(Of ToolStripItem)
        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property ItemShortcut As BarShortcut
        Public Property Manager As SytaVan.NTSBarManager

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                AggiornaVoci()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                AggiornaVoci()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return imgGlyph
            End Get
            Set(ByVal value As Image)
                imgGlyph = value
                AggiornaVoci()
            End Set
        End Property

        ''' <summary>What a click on the item does: fires ItemClick.</summary>
        Public Overridable Sub PerformClick()
            ' e.Link is always Nothing in this stub, even when the click came through a menu entry
            ' or tool bar button. DevExpress passes the link that was clicked.
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub

        ''' <summary>The menu entry that shows the item in a popup menu or a drop-down.</summary>
        Friend Overridable Function CreaVoceMenu() As ToolStripItem
            Dim mi As New ToolStripMenuItem(strCaption, imgGlyph)
            mi.Name = Name
            If ItemShortcut IsNot Nothing Then mi.ShortcutKeys = ItemShortcut.Key
            AddHandler mi.Click, Sub() PerformClick()
            Return Registra(mi)
        End Function

        ''' <summary>The button that shows the item on a tool bar.</summary>
        Friend Overridable Function CreaVoceBarra() As ToolStripItem
            Dim tb As New ToolStripButton(strCaption, imgGlyph)
            tb.Name = Name
            tb.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            AddHandler tb.Click, Sub() PerformClick()
            Return Registra(tb)
        End Function

        Friend Function Registra(ByVal ti As ToolStripItem) As ToolStripItem
            Voci.Add(ti)
            AddHandler ti.Disposed, Sub() Voci.Remove(ti)
            AggiornaVoce(ti)
            Return ti
        End Function

        Protected Sub AggiornaVoci()
            For Each ti As ToolStripItem In Voci
                AggiornaVoce(ti)
            Next
        End Sub

        Protected Overridable Sub AggiornaVoce(ByVal ti As ToolStripItem)
            ti.Text = strCaption
            ti.Image = imgGlyph
            ti.Visible = bVisible
        End Sub
    End Class

    ''' <summary>One place where an item shows in a bar or a sub menu; BeginGroup puts a separator before it.</summary>
    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Sub New(ByVal oItem As BarItem, ByVal bBeginGroup As Boolean)
            Item = oItem
            BeginGroup = bBeginGroup
        End Sub
    End Class

    ''' <summary>A link as the designers write it.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
        Public Sub New(ByVal oItem As BarItem)
            Me.New(oItem, False)
        End Sub
        Public Sub New(ByVal oItem As BarItem, ByVal bBeginGroup As Boolean)
            Item = oItem
            BeginGroup = bBeginGroup
        End Sub
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal bBeginGroup As Boolean, ByVal oItem As BarItem, ByVal bVisible As Boolean)
            Me.New(oItem, bBeginGroup)
        End Sub
    End Class

    ''' <summary>The links of a bar or a sub menu. Adding a link to a bar also makes its manager own the item.</summary>
    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)
        Private ReadOnly oAvvisa As Action(Of BarItemLink)
        Public Sub New(ByVal avvisa As Action(Of BarItemLink))
            oAvvisa = avvisa
        End Sub
        Public Overloads Function Add(ByVal oItem As BarItem) As BarItemLink
            Dim lnk As New BarItemLink(oItem, False)
            Add(lnk)
            Return lnk
        End Function
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItemLink)
            MyBase.InsertItem(index, item)
            If oAvvisa IsNot Nothing Then oAvvisa(item)
        End Sub
    End Class

    ''' <summary>LinksPersistInfo: AddRange turns each entry into a link of the owner.</summary>
    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
        Private ReadOnly oLinks As BarItemLinkCollection
        Public Sub New(ByVal links As BarItemLinkCollection)
            oLinks = links
        End Sub
        Public Overloads Sub AddRange(ByVal a() As LinkPersistInfo)
            MyBase.AddRange(a)
            For Each lpi As LinkPersistInfo In a
                oLinks.Add(New BarItemLink(lpi.Item, lpi.BeginGroup))
            Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A tool bar of a bar manager: a WinForms ToolStrip in the manager's top dock control.</summary>
    Public Class Bar
        Inherits System.ComponentModel.Component
        Private bVisible As Boolean = True
        Friend tsBarra As ToolStrip
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatSize As Size
        Public Property Manager As SytaVan.NTSBarManager
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf LinkAggiunto)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                If Manager IsNot Nothing Then Manager.MostraBarre()
            End Set
        End Property

        Private Sub LinkAggiunto(ByVal lnk As BarItemLink)
            If Manager IsNot Nothing Then
                If Not Manager.Items.Contains(lnk.Item) Then Manager.Items.Add(lnk.Item)
                Manager.MostraBarre()
            End If
        End Sub

        ''' <summary>Builds the bar's ToolStrip from its links.</summary>
        Friend Function CreaBarra() As ToolStrip
            If tsBarra IsNot Nothing Then tsBarra.Dispose()
            ' The ToolStrip is always docked at the top with its grip hidden, whatever DockStyle,
            ' DockRow, DockCol, FloatSize and OptionsBar hold. DevExpress places the bar by its
            ' DockStyle and its dock row and column.
            tsBarra = New ToolStrip With {.Name = BarName, .Text = Text, .Dock = System.Windows.Forms.DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
            For Each lnk As BarItemLink In ItemLinks
                If lnk.BeginGroup AndAlso tsBarra.Items.Count > 0 Then tsBarra.Items.Add(New ToolStripSeparator)
                tsBarra.Items.Add(lnk.Item.CreaVoceBarra())
            Next
            Return tsBarra
        End Function
    End Class

    ''' <summary>One of the four docking areas of a bar manager; the top one holds the visible bars.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Sub New()
            Size = New Size(0, 0)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    Public Enum ColumnFilterMode
        Value = 0
        DisplayText = 1
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GroupFooterShowMode
        Hidden = 0
        VisibleIfExpanded = 1
        VisibleAlways = 2
    End Enum

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    ''' <summary>A view of a grid control (the host's NTSGridView derives from it).</summary>
    Public Class BaseView
        Inherits System.ComponentModel.Component
        Public Property Name As String = ""
    End Class

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
        Public Sub New(ByVal prev As DevExpress.XtraGrid.Columns.GridColumn, ByVal focused As DevExpress.XtraGrid.Columns.GridColumn)
            PrevFocusedColumn = prev
            FocusedColumn = focused
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal nPrev As Integer, ByVal nFocused As Integer)
            PrevFocusedRowHandle = nPrev
            FocusedRowHandle = nFocused
        End Sub
    End Class

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
        Public Sub New(ByVal nRow As Integer)
            RowHandle = nRow
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A column of a grid view: the field it shows, its caption, place and width. Each change
    ''' reaches the DataGridView column that shows it.</summary>
    Public Class GridColumn
        Inherits System.ComponentModel.Component
        Private strCaption As String = ""
        Private strField As String = ""
        Private bVisible As Boolean = True
        Private nVisibleIndex As Integer = -1
        Private nWidth As Integer = 75
        Friend dgvCol As DataGridViewColumn
        Friend oView As DevExpress.XtraGrid.Views.Base.BaseView
        Public Property Name As String = ""
        Public Property FilterMode As ColumnFilterMode
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                If dgvCol IsNot Nothing Then dgvCol.HeaderText = strCaption
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return strField
            End Get
            Set(ByVal value As String)
                strField = If(value, "")
                If dgvCol IsNot Nothing Then dgvCol.DataPropertyName = strField
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                If dgvCol IsNot Nothing Then dgvCol.Visible = value
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return nVisibleIndex
            End Get
            Set(ByVal value As Integer)
                nVisibleIndex = value
                ' A negative value is stored but leaves the DataGridView column shown and Visible
                ' unchanged. In DevExpress, a VisibleIndex of -1 hides the column.
                If dgvCol IsNot Nothing AndAlso value >= 0 AndAlso dgvCol.DataGridView IsNot Nothing Then
                    dgvCol.DisplayIndex = Math.Min(value, dgvCol.DataGridView.Columns.Count - 1)
                End If
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return nWidth
            End Get
            Set(ByVal value As Integer)
                nWidth = value
                If dgvCol IsNot Nothing AndAlso value > 0 Then dgvCol.Width = value
            End Set
        End Property
    End Class

End Namespace
