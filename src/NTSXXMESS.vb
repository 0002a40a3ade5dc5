' Declares the fields, events and cleanup of a user control that derives from NTSUserControl:
' panels, labels, buttons and a rich text box declared WithEvents, three public events, and public
' state fields for other code to set and read. The Dispose override frees the designer's component
' container before the base class cleans up.
Partial Public Class NTSXXMESS
    Inherits NTSUserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach handlers to these controls with Handles
    ''' clauses, and being Public any holder of the control can reach them.
    ''' </summary>
    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnFill As SytaVan.NTSPanel
    Public WithEvents pnBottom As SytaVan.NTSPanel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents lbVisibile As SytaVan.NTSLabel
    Public WithEvents pnRight As SytaVan.NTSPanel
    Public WithEvents ceCreate As SytaVan.NTSXXMIUS
    Public WithEvents lbDataCreazione As SytaVan.NTSLabel
    Public WithEvents edPrimoMessaggio As SytaVan.NTSRichTextBox
    Public WithEvents lbBorder As SytaVan.NTSLabel
    Public WithEvents lbBackBottom As SytaVan.NTSLabel
    Public WithEvents lbBackTop As SytaVan.NTSLabel
    Public WithEvents cmdCommenta As SytaVan.NTSButton
    Public WithEvents cmdForsePiace As SytaVan.NTSButton
    Public WithEvents cmdNoPiace As SytaVan.NTSButton
    Public WithEvents cmdSiPiace As SytaVan.NTSButton
    Public WithEvents pnLeft As SytaVan.NTSPanel
    Public WithEvents cmdPermessi As SytaVan.NTSButton
    Public WithEvents cmdTuttiComm As SytaVan.NTSButton
    Public WithEvents cmdAggDocu As SytaVan.NTSButton
    Public WithEvents cmdAggUtenti As SytaVan.NTSButton
    Public WithEvents lbWhiteLeft As SytaVan.NTSLabel
    Public WithEvents lbBackLeft As SytaVan.NTSLabel
    Public WithEvents lbWhiteRight As SytaVan.NTSLabel
    Public WithEvents lbBackRight As SytaVan.NTSLabel
    Public WithEvents lbOraCreazione As SytaVan.NTSLabel
    Public WithEvents cmdEspandiFile As SytaVan.NTSButton
    Public WithEvents cmdEspandiUtenti As SytaVan.NTSButton
    Public WithEvents cmdNotifiche As SytaVan.NTSButton
    Public WithEvents pnPiace As SytaVan.NTSPanel
    Public WithEvents lbBackPiace As SytaVan.NTSLabel
    Public WithEvents pnCancella As SytaVan.NTSPanel
    Public WithEvents lbBackCancella As SytaVan.NTSLabel
    Public WithEvents cmdDelete As SytaVan.NTSButton

    ''' <summary>
    ''' Only code inside this class can raise these events; subscribers receive NTSEventHandler
    ''' calls.
    ''' </summary>
    Public Event AggiornamentoInterfaccia As NTSEventHandler
    Public Event ForzaAggiornamentoPost As NTSEventHandler
    Public Event InitCompletato As NTSEventHandler

    Public oCallParams As CLE__CLDP
    Public oCleSoci As CLEXXSOCI

    Public dsTopic As DataSet

    Public oParent As FRM__CHIL

    Public strChiamante As String

    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Public lListaSel As Integer
    Public lPostId As Integer

    Public strUserSel As String

    Public ceFileGest As Control

    ''' <summary>
    ''' Holds the minimum Date value until something assigns it.
    ''' </summary>
    Public dtUltAgg As Date

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Skips the container when Dispose is called with disposing False, and when no
            ' container was ever created, avoiding a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
