' Declares the toolbar, dock controls, file dialog, popup menu and shared list and flag fields of
' this partial user control, whose constructor builds its components through InitializeComponent.
Option Strict Off
Option Explicit On

Partial Public Class NTSXXMESS
    Inherits NTSUserControl

    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents NtsBar1 As NTSBar
    Public WithEvents tlbAllegati As NTSBarSubItem
    Public WithEvents tlbWeb As NTSBarMenuItem
    Public WithEvents tlbFile As NTSBarMenuItem
    Public WithEvents tlbClienti As NTSBarMenuItem
    Public WithEvents tlbArticoli As NTSBarMenuItem
    Public WithEvents tlbOfferte As NTSBarMenuItem
    Public WithEvents tlbOrdini As NTSBarMenuItem
    Public WithEvents tlbDocumenti As NTSBarMenuItem
    Public WithEvents tlbWss As NTSBarMenuItem
    Public WithEvents tlbAttivit As NTSBarMenuItem
    Public WithEvents tlbOpportun As NTSBarMenuItem
    Public WithEvents tlbLead As NTSBarMenuItem
    Public WithEvents fdSelectFile As NTSOpenFileDialog

#Region " Dichiarazioni"

    ''' <summary>
    ''' These lists are created with the instance, so they are never Nothing. They are untyped
    ''' ArrayLists, so nothing enforces the element types.
    ''' </summary>
    Public arFile As New ArrayList
    Public arUser As New ArrayList
    Public arCommenti As New ArrayList
    Public bLastComm As Boolean = True
    Public strTipoUserCreate As String = ""

    ''' <summary>
    ''' The popup menu is also created by a field initializer rather than by the designer code.
    ''' </summary>
    Public mnuOption As New NTSPopupMenu
    Public bModificaFileAggiuntaUtentiPost As Boolean = False


#End Region

    ''' <summary>
    ''' VB runs the field initializers above before this body, so the lists and menu already exist
    ''' when InitializeComponent executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
