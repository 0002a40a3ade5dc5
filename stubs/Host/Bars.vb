' Stand-in for the ERP host's bar manager, tool bars, bar items and popup menus (DevExpress-like),
' drawn with WinForms tool strips and context menus. Not the real host.
Imports DevExpress.XtraBars

Namespace SytaVan

    ''' <summary>Items of a bar manager: AddRange, and lookup by the item's Name (Nothing when absent).</summary>
    Public Class NTSBarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Private ReadOnly oManager As NTSBarManager
        Public Sub New(ByVal manager As NTSBarManager)
            oManager = manager
        End Sub
        Public Sub AddRange(ByVal a() As BarItem)
            For Each it As BarItem In a
                Add(it)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal strName As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(it) it.Name = strName)
            End Get
        End Property
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            MyBase.InsertItem(index, item)
            item.Manager = oManager
        End Sub
    End Class

    Public Class NTSBars
        Inherits System.Collections.ObjectModel.Collection(Of Bar)
        Private ReadOnly oManager As NTSBarManager
        Public Sub New(ByVal manager As NTSBarManager)
            oManager = manager
        End Sub
        Public Sub AddRange(ByVal a() As Bar)
            For Each b As Bar In a
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = oManager
            For Each lnk As BarItemLink In item.ItemLinks
                If Not oManager.Items.Contains(lnk.Item) Then oManager.Items.Add(lnk.Item)
            Next
        End Sub
    End Class

    ''' <summary>The dock controls, in the designers' order: top, bottom, left, right.</summary>
    Public Class NTSDockControls
        Inherits System.Collections.ObjectModel.Collection(Of BarDockControl)
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarDockControl)
            MyBase.InsertItem(index, item)
            Dim aDock() As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
            If index < aDock.Length Then item.Dock = aDock(index)
        End Sub
    End Class

    ''' <summary>Owns the bar items of a form or tile, shows its visible bars at the top and runs the items' shortcut keys.</summary>
    Public Class NTSBarManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private bInInit As Boolean
        Private ctlForm As Control
        Public Property AllowCustomization As Boolean = True
        Public Property MaxItemId As Integer
        Public ReadOnly Property Bars As NTSBars
        Public ReadOnly Property Items As NTSBarItems
        Public ReadOnly Property DockControls As New NTSDockControls

        Public Sub New()
            Bars = New NTSBars(Me)
            Items = New NTSBarItems(Me)
        End Sub

        Public Property Form As Control
            Get
                Return ctlForm
            End Get
            Set(ByVal value As Control)
                If ctlForm IsNot Nothing Then RemoveHandler ctlForm.KeyDown, AddressOf Form_KeyDown
                ctlForm = value
                If ctlForm Is Nothing Then Return
                If TypeOf ctlForm Is Form Then DirectCast(ctlForm, Form).KeyPreview = True
                AddHandler ctlForm.KeyDown, AddressOf Form_KeyDown
                MostraBarre()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            bInInit = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            bInInit = False
            MostraBarre()
        End Sub

        ''' <summary>Puts the tool strips of the visible bars into the top dock control (or the form itself).</summary>
        Friend Sub MostraBarre()
            If bInInit OrElse ctlForm Is Nothing Then Return
            Dim ctlDock As Control = If(DockControls.Count > 0, DirectCast(DockControls(0), Control), ctlForm)
            Dim nAltezza As Integer = 0
            For Each b As Bar In Bars
                If b.tsBarra IsNot Nothing Then b.tsBarra.Dispose() : b.tsBarra = Nothing
                If Not b.Visible Then Continue For
                Dim ts As ToolStrip = b.CreaBarra()
                ctlDock.Controls.Add(ts)
                nAltezza += ts.Height
            Next
            If ctlDock IsNot ctlForm Then ctlDock.Height = nAltezza
        End Sub

        Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            For Each it As BarItem In Items.ToList()
                If it.Visible AndAlso it.ItemShortcut IsNot Nothing AndAlso it.ItemShortcut.Key = e.KeyData Then
                    it.PerformClick()
                    e.Handled = True
                    Return
                End If
            Next
        End Sub
    End Class

    Public Class NTSBar
        Inherits Bar
    End Class

    ''' <summary>A command button; GlyphPath loads its image from a file.</summary>
    Public Class NTSBarButtonItem
        Inherits BarItem
        Private strGlyphPath As String = ""

        Public Property GlyphPath As String
            Get
                Return strGlyphPath
            End Get
            Set(ByVal value As String)
                strGlyphPath = If(value, "")
                If strGlyphPath <> "" AndAlso IO.File.Exists(strGlyphPath) Then
                    Using img As Image = Image.FromFile(strGlyphPath)
                        Glyph = New Bitmap(img)
                    End Using
                End If
            End Set
        End Property
    End Class

    ''' <summary>A menu entry; with NTSIsCheckBox a click toggles Checked, and every change of Checked fires CheckedChanged.</summary>
    Public Class NTSBarMenuItem
        Inherits BarItem
        Private bChecked As Boolean
        Public Property NTSIsCheckBox As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return bChecked
            End Get
            Set(ByVal value As Boolean)
                If bChecked = value Then Return
                bChecked = value
                AggiornaVoci()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Public Overrides Sub PerformClick()
            If NTSIsCheckBox Then Checked = Not Checked
            MyBase.PerformClick()
        End Sub

        Protected Overrides Sub AggiornaVoce(ByVal ti As ToolStripItem)
            MyBase.AggiornaVoce(ti)
            If TypeOf ti Is ToolStripMenuItem Then DirectCast(ti, ToolStripMenuItem).Checked = bChecked
            If TypeOf ti Is ToolStripButton Then DirectCast(ti, ToolStripButton).Checked = bChecked
        End Sub
    End Class

    ''' <summary>A sub menu: its links become the entries of a drop-down (or of a popup or context menu).</summary>
    Public Class NTSBarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Nothing)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        ''' <summary>Fills a menu with the visible links, separators before the groups, sub menus as drop-downs.</summary>
        Friend Sub CreaVoci(ByVal voci As ToolStripItemCollection)
            For Each ti As ToolStripItem In voci.Cast(Of ToolStripItem).ToList()
                ti.Dispose()
            Next
            voci.Clear()
            For Each lnk As BarItemLink In ItemLinks
                If Not lnk.Item.Visible Then Continue For
                If lnk.BeginGroup AndAlso voci.Count > 0 Then voci.Add(New ToolStripSeparator)
                voci.Add(lnk.Item.CreaVoceMenu())
            Next
        End Sub

        Friend Overrides Function CreaVoceMenu() As ToolStripItem
            Dim mi As New ToolStripMenuItem(Caption, Glyph)
            mi.Name = Name
            CreaVoci(mi.DropDownItems)
            Return Registra(mi)
        End Function

        Friend Overrides Function CreaVoceBarra() As ToolStripItem
            Dim dd As New ToolStripDropDownButton(Caption, Glyph)
            dd.Name = Name
            CreaVoci(dd.DropDownItems)
            AddHandler dd.DropDownOpening, Sub() CreaVoci(dd.DropDownItems)
            Return Registra(dd)
        End Function

        ''' <summary>Shows the sub menu as a context menu of a control, at a point of that control.</summary>
        Friend Sub MostraMenu(ByVal ctl As Control, ByVal pt As Point)
            Dim cms As New ContextMenuStrip
            CreaVoci(cms.Items)
            AddHandler cms.Closed, Sub() cms.BeginInvoke(New MethodInvoker(AddressOf cms.Dispose))
            cms.Show(ctl, pt)
        End Sub
    End Class

    ''' <summary>A popup menu that shows the entries of its sub item where it is asked to.</summary>
    Public Class NTSPopupMenu
        Inherits ContextMenuStrip
        Public Property Manager As NTSBarManager
        Public Property NTSSubMenuItem As NTSBarSubItem

        Public Sub ShowPopup(ByVal pt As Point)
            If NTSSubMenuItem Is Nothing Then Return
            NTSSubMenuItem.CreaVoci(Items)
            Show(pt)
        End Sub
    End Class

End Namespace
