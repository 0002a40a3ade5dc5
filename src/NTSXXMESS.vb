Partial Public Class NTSXXMESS
    Inherits SOLNONEXUserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new instance moves the
    ''' handlers to it and detaches them from the old one.
    ''' </summary>
    Public WithEvents pnAll As SytaVan.SOLNONEXPanel
    Public WithEvents pnFill As SytaVan.SOLNONEXPanel
    Public WithEvents pnBottom As SytaVan.SOLNONEXPanel
    Public WithEvents pnTop As SytaVan.SOLNONEXPanel
    Public WithEvents lbVisibile As SytaVan.SOLNONEXLabel
    Public WithEvents pnRight As SytaVan.SOLNONEXPanel
    Public WithEvents ceCreate As SytaVan.NTSXXMIUS
    Public WithEvents lbDataCreazione As SytaVan.SOLNONEXLabel
    Public WithEvents edPrimoMessaggio As SytaVan.SOLNONEXRichTextBox
    Public WithEvents lbBorder As SytaVan.SOLNONEXLabel
    Public WithEvents lbBackBottom As SytaVan.SOLNONEXLabel
    Public WithEvents lbBackTop As SytaVan.SOLNONEXLabel
    Public WithEvents cmdCommenta As SytaVan.SOLNONEXButton
    Public WithEvents cmdForsePiace As SytaVan.SOLNONEXButton
    Public WithEvents cmdNoPiace As SytaVan.SOLNONEXButton
    Public WithEvents cmdSiPiace As SytaVan.SOLNONEXButton
    Public WithEvents pnLeft As SytaVan.SOLNONEXPanel
    Public WithEvents cmdPermessi As SytaVan.SOLNONEXButton
    Public WithEvents cmdTuttiComm As SytaVan.SOLNONEXButton
    Public WithEvents cmdAggDocu As SytaVan.SOLNONEXButton
    Public WithEvents cmdAggUtenti As SytaVan.SOLNONEXButton
    Public WithEvents lbWhiteLeft As SytaVan.SOLNONEXLabel
    Public WithEvents lbBackLeft As SytaVan.SOLNONEXLabel
    Public WithEvents lbWhiteRight As SytaVan.SOLNONEXLabel
    Public WithEvents lbBackRight As SytaVan.SOLNONEXLabel
    Public WithEvents lbOraCreazione As SytaVan.SOLNONEXLabel
    Public WithEvents cmdEspandiFile As SytaVan.SOLNONEXButton
    Public WithEvents cmdEspandiUtenti As SytaVan.SOLNONEXButton
    Public WithEvents cmdNotifiche As SytaVan.SOLNONEXButton
    Public WithEvents pnPiace As SytaVan.SOLNONEXPanel
    Public WithEvents lbBackPiace As SytaVan.SOLNONEXLabel
    Public WithEvents pnCancella As SytaVan.SOLNONEXPanel
    Public WithEvents lbBackCancella As SytaVan.SOLNONEXLabel
    Public WithEvents cmdDelete As SytaVan.SOLNONEXButton
    Friend WithEvents SolnonexBarManager1 As SytaVan.SOLNONEXBarManager
    Friend WithEvents SolnonexBar1 As SytaVan.SOLNONEXBar

    ''' <summary>
    ''' These events can be raised only from within this class. Containers learn of interface
    ''' refreshes, forced post refreshes and finished initialization only by handling them.
    ''' </summary>
    Public Event AggiornamentoInterfaccia As SOLNONEXEventHandler
    Public Event ForzaAggiornamentoPost As SOLNONEXEventHandler
    Public Event InitCompletato As SOLNONEXEventHandler

    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI

    Public dsTopic As DataSet

    Public oParent As FRM__CHIL

    Public strChiamante As String

    Public lListaSel As Integer
    ''' <summary>
    ''' Integer fields are 0 until assigned, so zero is also the value seen before any assignment.
    ''' </summary>
    Public lPostId As Integer

    Public strUserSel As String

    Public ceFileGest As Control

    ''' <summary>
    ''' Starts as Date.MinValue until assigned, which compares earlier than any real date.
    ''' </summary>
    Public dtUltAgg As Date

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class release its own resources even when disposing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            ' The null check covers a control whose components container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
