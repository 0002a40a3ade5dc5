' Stand-in for the ERP host's controls (DevExpress-like editors over their WinForms counterparts):
' labels, buttons, panels, editors, check boxes, pictures, dialogs. Not the real host.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls

Namespace SytaVan

    ''' <summary>The Properties object of an editor: its settings, applied to the control that owns it.</summary>
    Public Class NTSEditProperties
        Implements ISupportInitialize
        Private ReadOnly oOwner As Control
        Private nMaxLength As Integer
        Private nDropDownRows As Integer = 7
        Private eTextEditStyle As TextEditStyles
        Private eSizeMode As PictureSizeMode
        Private eBorderStyle As BorderStyles = BorderStyles.Default
        Public Property AutoHeight As Boolean = True
        Public Property ShowMenu As Boolean = True
        Public Property CheckStyle As CheckStyles
        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New(ByVal owner As Control)
            oOwner = owner
            Appearance = New AppearanceObject(owner)
        End Sub

        ''' <summary>True between BeginInit and EndInit: the editor raises no change event meanwhile.</summary>
        Friend ReadOnly Property InInit As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _InInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _InInit = False
        End Sub

        Public Property Caption As String
            Get
                Return oOwner.Text
            End Get
            Set(ByVal value As String)
                oOwner.Text = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return nMaxLength
            End Get
            Set(ByVal value As Integer)
                nMaxLength = value
                ' A value of zero or less is stored and returned by the getter but never reaches
                ' the text box, so an earlier positive limit stays in force; in DevExpress a
                ' MaxLength of 0 means no limit.
                If TypeOf oOwner Is TextBoxBase AndAlso value > 0 Then DirectCast(oOwner, TextBoxBase).MaxLength = value
            End Set
        End Property

        Public Property DropDownRows As Integer
            Get
                Return nDropDownRows
            End Get
            Set(ByVal value As Integer)
                nDropDownRows = value
                If TypeOf oOwner Is ComboBox AndAlso value > 0 Then DirectCast(oOwner, ComboBox).MaxDropDownItems = Math.Min(value, 100)
            End Set
        End Property

        ''' <summary>DisableTextEditor / HideTextEditor: the entry can only be chosen from the list.</summary>
        Public Property TextEditStyle As TextEditStyles
            Get
                Return eTextEditStyle
            End Get
            Set(ByVal value As TextEditStyles)
                eTextEditStyle = value
                If TypeOf oOwner Is ComboBox Then
                    ' Every style other than Standard gives the same list-only combo, so
                    ' DisableTextEditor and HideTextEditor look alike here, unlike DevExpress,
                    ' where HideTextEditor hides the edit box and DisableTextEditor only stops
                    ' typing in it.
                    DirectCast(oOwner, ComboBox).DropDownStyle = If(value = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                End If
            End Set
        End Property

        Public Property SizeMode As PictureSizeMode
            Get
                Return eSizeMode
            End Get
            Set(ByVal value As PictureSizeMode)
                eSizeMode = value
                If TypeOf oOwner Is PictureBox Then
                    ' Only Zoom and Stretch scale the picture here; any other mode,
                    ' StretchHorizontal and StretchVertical included, shows it at its own size,
                    ' unlike DevExpress, where those two stretch it along one axis.
                    DirectCast(oOwner, PictureBox).SizeMode = If(value = PictureSizeMode.Zoom, PictureBoxSizeMode.Zoom, If(value = PictureSizeMode.Stretch, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Normal))
                End If
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return eBorderStyle
            End Get
            Set(ByVal value As BorderStyles)
                eBorderStyle = value
                If TypeOf oOwner Is PictureBox Then DirectCast(oOwner, PictureBox).BorderStyle = NTSBordi.WinForms(value)
            End Set
        End Property
    End Class

    Friend Module NTSBordi
        Public Function WinForms(ByVal e As BorderStyles) As BorderStyle
            Select Case e
                Case BorderStyles.NoBorder : Return BorderStyle.None
                Case BorderStyles.Style3D : Return BorderStyle.Fixed3D
                Case Else : Return BorderStyle.FixedSingle
            End Select
        End Function

        ''' <summary>The zoom (pick list) of a host table number given to NTSSetParamTabe: 1 articles, 4 accounts.</summary>
        Public Function ZoomTabella(ByVal nTabella As Integer) As String
            Select Case nTabella
                Case 1 : Return "ZOOMARTICO"
                Case 4 : Return "ZOOMANAGRAC"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>Shows the sub menu given as NTSContextMenu when the control is right-clicked.</summary>
        Public Sub MenuContestuale(ByVal ctl As Control, ByVal oMenu As NTSBarSubItem, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Right AndAlso oMenu IsNot Nothing Then oMenu.MostraMenu(ctl, e.Location)
        End Sub
    End Module

    Public Class NTSLabel
        Inherits Label
        Private strTooltip As String = ""
        Private ttTip As ToolTip
        Public Property NTSDbField As String = ""

        Public Property Tooltip As String
            Get
                Return strTooltip
            End Get
            Set(ByVal value As String)
                strTooltip = If(value, "")
                If ttTip Is Nothing AndAlso strTooltip = "" Then Return
                If ttTip Is Nothing Then ttTip = New ToolTip
                ttTip.SetToolTip(Me, strTooltip)
            End Set
        End Property
    End Class

    Public Class NTSButton
        Inherits Button
        Private strToolTip As String = ""
        Private ttTip As ToolTip
        Private eButtonStyle As BorderStyles = BorderStyles.Default
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ImageAlignment As HorzAlignment
        Public Property ImageText As String = ""
        Public Property NTSContextMenu As NTSBarSubItem

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Property AllowFocus As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(ByVal value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property

        Public Property ButtonStyle As BorderStyles
            Get
                Return eButtonStyle
            End Get
            Set(ByVal value As BorderStyles)
                eButtonStyle = value
                FlatStyle = If(value = BorderStyles.Default OrElse value = BorderStyles.Style3D, FlatStyle.Standard, FlatStyle.Flat)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return strToolTip
            End Get
            Set(ByVal value As String)
                strToolTip = If(value, "")
                If ttTip Is Nothing AndAlso strToolTip = "" Then Return
                If ttTip Is Nothing Then ttTip = New ToolTip
                ttTip.SetToolTip(Me, strToolTip)
            End Set
        End Property

        Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
            MyBase.OnMouseUp(mevent)
            MenuContestuale(Me, NTSContextMenu, mevent)
        End Sub
    End Class

    Public Class NTSPanel
        Inherits Panel
        Implements ISupportInitialize
        Private eBorderStyle As BorderStyles = BorderStyles.Default
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property NTSActiveTrasparency As Boolean

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return eBorderStyle
            End Get
            Set(ByVal value As BorderStyles)
                eBorderStyle = value
                MyBase.BorderStyle = NTSBordi.WinForms(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
        End Sub
    End Class

    Public Class NTSGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
        End Sub
    End Class

    ''' <summary>A combo filled from a value/text table. SelectedValue is the value as a String; a value given
    ''' before the list exists is selected when it arrives. DrawItem lets the code draw an entry itself.</summary>
    Public Class NTSComboBox
        Inherits ComboBox
        Private strValorePendente As String
        Public ReadOnly Property Properties As NTSEditProperties
        Public Property NTSDbField As String = ""

        Public Shadows Event DrawItem(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.ListBoxDrawItemEventArgs)

        Public Sub New()
            Properties = New NTSEditProperties(Me)
            DropDownStyle = ComboBoxStyle.DropDownList
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>The combo's caption (used in messages about it).</summary>
        Public Sub NTSSetParam(ByVal strCaption As String)
            AccessibleName = strCaption
        End Sub

        Public Shadows Property SelectedValue As String
            Get
                If MyBase.DataSource Is Nothing OrElse ValueMember = "" Then Return If(strValorePendente, "")
                Dim v As Object = MyBase.SelectedValue
                If v Is Nothing OrElse v Is DBNull.Value Then Return ""
                Return v.ToString
            End Get
            Set(ByVal value As String)
                strValorePendente = value
                ApplicaValore()
            End Set
        End Property

        Private Sub ApplicaValore()
            If strValorePendente Is Nothing OrElse MyBase.DataSource Is Nothing OrElse ValueMember = "" Then Return
            ' The value is text: it matches an item whose value reads the same, whatever its type.
            For i As Integer = 0 To Items.Count - 1
                If Convert.ToString(FilterItemOnProperty(Items(i), ValueMember)) = strValorePendente Then
                    SelectedIndex = i
                    strValorePendente = Nothing
                    Return
                End If
            Next
        End Sub

        Protected Overrides Sub OnSelectedValueChanged(ByVal e As EventArgs)
            If Not Properties.InInit Then MyBase.OnSelectedValueChanged(e)
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            ApplicaValore()
        End Sub

        Protected Overrides Sub OnValueMemberChanged(ByVal e As EventArgs)
            MyBase.OnValueMemberChanged(e)
            ApplicaValore()
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            If e.Index < 0 Then Return
            Dim strTesto As String = GetItemText(Items(e.Index))
            Dim bSel As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim oApp As New AppearanceObject With {.BackColor = If(bSel, SystemColors.Highlight, BackColor)}
            Dim ea As New DevExpress.XtraEditors.ListBoxDrawItemEventArgs(strTesto, e.Index, e.Graphics, e.Bounds, oApp)
            RaiseEvent DrawItem(Me, ea)
            If ea.Handled Then Return
            e.DrawBackground()
            TextRenderer.DrawText(e.Graphics, strTesto, e.Font, e.Bounds, If(bSel, SystemColors.HighlightText, ForeColor), TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ''' <summary>What the host's text editors share: the field's caption and database column, the value it had
    ''' on entry (NTSOldValue), and ValidatedAndChanged, raised on leaving the field when its text changed.</summary>
    Public MustInherit Class NTSTextBoxBase
        Inherits TextBox
        Implements INTSZoom
        Public ReadOnly Property Properties As NTSEditProperties
        Public Property NTSTabella As Integer
        Public Property NTSDbField As String = ""
        Public Property NTSForzaVisZoom As Boolean
        Public Property NTSOldValue As String = ""

        Public Event ValidatedAndChanged As EventHandler

        Public Sub New()
            Properties = New NTSEditProperties(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString)
                NTSOldValue = Text
            End Set
        End Property

        Public Property NTSTextDB As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = If(value, "")
            End Set
        End Property

        ''' <summary>The zoom of the field's table (none when it has no table).</summary>
        Public ReadOnly Property NTSNomeZoom As String Implements INTSZoom.NTSNomeZoom
            Get
                Return ZoomTabella(NTSTabella)
            End Get
        End Property

        ''' <summary>The field's value; a value chosen in the zoom counts as a change (ValidatedAndChanged).</summary>
        Public Property NTSValoreZoom As String Implements INTSZoom.NTSValoreZoom
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = If(value, "")
                SeCambiato()
            End Set
        End Property

        Protected Sub SetCaption(ByVal strCaption As String)
            AccessibleName = strCaption
        End Sub

        ''' <summary>True when the text is acceptable; otherwise leaving the field brings back the value it had.</summary>
        Protected Overridable Function Valido(ByVal strTesto As String) As Boolean
            Return True
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not Properties.InInit Then MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            NTSOldValue = Text
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If Not Valido(Text) Then Text = NTSOldValue
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.OnValidated(e)
            SeCambiato()
        End Sub

        Private Sub SeCambiato()
            If Text <> NTSOldValue Then
                NTSOldValue = Text
                RaiseEvent ValidatedAndChanged(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

    Public Class NTSTextBoxStr
        Inherits NTSTextBoxBase

        Public Property TextStr As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = If(value, "")
            End Set
        End Property

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal nMaxLen As Integer, Optional ByVal bNullable As Boolean = False)
            SetCaption(strCaption)
            If nMaxLen > 0 Then MaxLength = nMaxLen
        End Sub

        Public Sub NTSSetParamTabe(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal nTabella As Integer, Optional ByVal bNullable As Boolean = False)
            SetCaption(strCaption)
            NTSTabella = nTabella
        End Sub
    End Class

    ''' <summary>A number field: integer or decimal, within the range given by NTSSetParam, shown with NTSFormat.</summary>
    Public Class NTSTextBoxNum
        Inherits NTSTextBoxBase
        Private dMin As Decimal = Decimal.MinValue
        Private dMax As Decimal = Decimal.MaxValue
        Public Property NTSFormat As String = "0"

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            Text = "0"
        End Sub

        Public Property TextDec As Decimal
            Get
                Dim d As Decimal
                Return If(Decimal.TryParse(Text, d), d, 0D)
            End Get
            Set(ByVal value As Decimal)
                Text = value.ToString(NTSFormat)
            End Set
        End Property

        Public Property TextInt As Integer
            Get
                Return CInt(Math.Truncate(TextDec))
            End Get
            Set(ByVal value As Integer)
                Text = value.ToString(NTSFormat)
            End Set
        End Property

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal strFormat As String, ByVal nDigits As Integer, ByVal nMin As Decimal, ByVal nMax As Decimal)
            SetCaption(strCaption)
            NTSFormat = strFormat
            dMin = nMin
            dMax = nMax
            If nDigits > 0 Then MaxLength = nDigits + If(nMin < 0, 1, 0)
        End Sub

        Public Sub NTSSetParamTabe(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal nTabella As Integer)
            SetCaption(strCaption)
            NTSTabella = nTabella
            dMin = 0
        End Sub

        Protected Overrides Function Valido(ByVal strTesto As String) As Boolean
            Dim d As Decimal
            Return Decimal.TryParse(strTesto, d) AndAlso d >= dMin AndAlso d <= dMax
        End Function

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            If Valido(Text) Then Text = TextDec.ToString(NTSFormat)
        End Sub
    End Class

    ''' <summary>A date field (day/month/year); an invalid date is refused on leaving the field.</summary>
    Public Class NTSTextBoxData
        Inherits NTSTextBoxBase
        Private bNullable As Boolean

        Public Property TextData As Date
            Get
                Dim d As Date
                Return If(Date.TryParse(Text, Globalization.CultureInfo.GetCultureInfo("it-IT"), Globalization.DateTimeStyles.None, d), d, Date.MinValue)
            End Get
            Set(ByVal value As Date)
                Text = value.ToString("dd/MM/yyyy")
            End Set
        End Property

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal bNullable As Boolean)
            SetCaption(strCaption)
            Me.bNullable = bNullable
        End Sub

        Protected Overrides Function Valido(ByVal strTesto As String) As Boolean
            Dim d As Date
            If strTesto.Trim = "" Then Return bNullable
            Return Date.TryParse(strTesto, Globalization.CultureInfo.GetCultureInfo("it-IT"), Globalization.DateTimeStyles.None, d)
        End Function

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            If Text.Trim <> "" Then TextData = TextData
        End Sub
    End Class

    ''' <summary>A check box whose state stands for a value: NTSCheckValue when checked, NTSUnCheckValue when not.</summary>
    Public Class NTSCheckBox
        Inherits CheckBox
        Public ReadOnly Property Properties As NTSEditProperties
        Public Property NTSCheckValue As String = "S"
        Public Property NTSUnCheckValue As String = "N"

        Public Sub New()
            Properties = New NTSEditProperties(Me)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Not Properties.InInit Then MyBase.OnCheckedChanged(e)
        End Sub

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
            Text = strCaption
            NTSCheckValue = strCheckValue
            NTSUnCheckValue = strUnCheckValue
        End Sub
    End Class

    ''' <summary>A radio button that stands for a value (NTSCheckValue).</summary>
    Public Class NTSRadioButton
        Inherits RadioButton
        Public ReadOnly Property Properties As NTSEditProperties
        Public Property NTSCheckValue As String = ""

        Public Sub New()
            Properties = New NTSEditProperties(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Not Properties.InInit Then MyBase.OnCheckedChanged(e)
        End Sub

        Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strCaption As String, ByVal strValue As String)
            Text = strCaption
            NTSCheckValue = strValue
        End Sub
    End Class

    Public Class NTSPictureBox
        Inherits PictureBox
        Public ReadOnly Property Properties As NTSEditProperties
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property NTSContextMenu As NTSBarSubItem

        Public Sub New()
            Properties = New NTSEditProperties(Me)
        End Sub

        ''' <summary>The picture shown (an Image; anything else clears it).</summary>
        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(ByVal value As Object)
                Image = TryCast(value, Image)
            End Set
        End Property

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            MenuContestuale(Me, NTSContextMenu, e)
        End Sub
    End Class

    Public Class NTSRichTextBox
        Inherits RichTextBox

        ''' <summary>Empty text inserts nothing (Mono's RichTextBox fails on it).</summary>
        Public Shadows Property SelectedRtf As String
            Get
                Return MyBase.SelectedRtf
            End Get
            Set(ByVal value As String)
                If value <> "" Then MyBase.SelectedRtf = value
            End Set
        End Property
    End Class

    Public Class NTSWebBrowser
        Inherits WebBrowser
    End Class

    Public Class NTSVScrollBarDvx
        Inherits VScrollBar
    End Class

    Public Class NTSColorDialog
        Inherits ColorDialog
    End Class

    Public Class NTSFontDialog
        Inherits FontDialog
    End Class

    ''' <summary>The host's file dialogs: wrappers, since the WinForms dialogs cannot be inherited.</summary>
    Public MustInherit Class NTSFileDialog
        Inherits Component
        Protected ReadOnly dlg As FileDialog
        Public Property oMenu As CLE__MENU

        Protected Sub New(ByVal oDialog As FileDialog)
            dlg = oDialog
        End Sub

        Public Property FileName As String
            Get
                Return dlg.FileName
            End Get
            Set(ByVal value As String)
                dlg.FileName = value
            End Set
        End Property
        Public Property CheckFileExists As Boolean
            Get
                Return dlg.CheckFileExists
            End Get
            Set(ByVal value As Boolean)
                dlg.CheckFileExists = value
            End Set
        End Property

        Public Function ShowDialog() As DialogResult
            If FRM__CHIL.FileDialogHook IsNot Nothing Then Return FRM__CHIL.FileDialogHook(dlg)
            Return dlg.ShowDialog()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then dlg.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The host's file choice dialog.</summary>
    Public Class NTSOpenFileDialog
        Inherits NTSFileDialog

        Public Sub New()
            MyBase.New(New OpenFileDialog)
        End Sub

        Public Property InitialDirectory As String
            Get
                Return dlg.InitialDirectory
            End Get
            Set(ByVal value As String)
                dlg.InitialDirectory = value
            End Set
        End Property
        Public Property Title As String
            Get
                Return dlg.Title
            End Get
            Set(ByVal value As String)
                dlg.Title = value
            End Set
        End Property
        Public Property ShowHelp As Boolean
            Get
                Return dlg.ShowHelp
            End Get
            Set(ByVal value As Boolean)
                dlg.ShowHelp = value
            End Set
        End Property
        Public Property ShowReadOnly As Boolean
            Get
                Return DirectCast(dlg, OpenFileDialog).ShowReadOnly
            End Get
            Set(ByVal value As Boolean)
                DirectCast(dlg, OpenFileDialog).ShowReadOnly = value
            End Set
        End Property
    End Class

    ''' <summary>The host's file save dialog.</summary>
    Public Class NTSSaveFileDialog
        Inherits NTSFileDialog

        Public Sub New()
            MyBase.New(New SaveFileDialog)
        End Sub

        Public Property DefaultExt As String
            Get
                Return dlg.DefaultExt
            End Get
            Set(ByVal value As String)
                dlg.DefaultExt = value
            End Set
        End Property
        Public Property AddExtension As Boolean
            Get
                Return dlg.AddExtension
            End Get
            Set(ByVal value As Boolean)
                dlg.AddExtension = value
            End Set
        End Property
        Public Property CheckPathExists As Boolean
            Get
                Return dlg.CheckPathExists
            End Get
            Set(ByVal value As Boolean)
                dlg.CheckPathExists = value
            End Set
        End Property
        Public Property OverwritePrompt As Boolean
            Get
                Return DirectCast(dlg, SaveFileDialog).OverwritePrompt
            End Get
            Set(ByVal value As Boolean)
                DirectCast(dlg, SaveFileDialog).OverwritePrompt = value
            End Set
        End Property
    End Class

End Namespace
