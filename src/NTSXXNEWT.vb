' Declares the layout, controls and shared fields of a user control whose class is split across
' partial files, in the form-designer style. The Dispose override frees the designer's component
' container before the base control cleans up. The controls include panels, a rich text box,
' colour and font dialogs, buttons, two single-column grids with scroll bars, and a DevExpress
' toolbar with a submenu and menu items. The public fields after the controls hold data objects
' and references that any code can set or read.
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid.Columns
Imports NtsSharedLibrary

Partial Public Class NTSXXNEWT
    Inherits SytaVan.NTSUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if freeing the components throws.
        Try
            ' Components are freed only on an explicit dispose (disposing True) and only when the
            ' container was created, so a finalizer call or a Nothing container does nothing here.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events, and Public
    ''' lets outside code reach each control directly.
    ''' </summary>
    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnLeft As SytaVan.NTSPanel
    Public WithEvents pnRight As SytaVan.NTSPanel
    Public WithEvents pnFill As SytaVan.NTSPanel
    Public WithEvents pnTestoFill As SytaVan.NTSPanel
    Public WithEvents pnTestoBottom As SytaVan.NTSPanel
    Public WithEvents pnUserFill As SytaVan.NTSPanel
    Public WithEvents pnUserBottom As SytaVan.NTSPanel
    Public WithEvents pnFileFill As SytaVan.NTSPanel
    Public WithEvents pnFileBottom As SytaVan.NTSPanel
    Public WithEvents edMessaggio As SytaVan.NTSRichTextBox
    Public WithEvents pnMessaggioTop As SytaVan.NTSPanel
    Public WithEvents cmdColore As SytaVan.NTSButton
    Public WithEvents cdSelectColor As SytaVan.NTSColorDialog
    Public WithEvents cmdFont As SytaVan.NTSButton
    Public WithEvents fdSelectFont As SytaVan.NTSFontDialog
    Public WithEvents imgDocContrai As SytaVan.NTSPictureBox
    Public WithEvents imgUserContrai As SytaVan.NTSPictureBox
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents cmdAggDocu As SytaVan.NTSButton
    Public WithEvents cmdCancUser As SytaVan.NTSButton
    Public WithEvents cmdCancFile As SytaVan.NTSButton
    Public WithEvents cmdAggUser As SytaVan.NTSButton
    Public WithEvents vScrollFile As SytaVan.NTSVScrollBarDvx
    Public WithEvents pnUserScroll As SytaVan.NTSPanel
    Public WithEvents vScrollUser As SytaVan.NTSVScrollBarDvx
    Public WithEvents pnFileScroll As SytaVan.NTSPanel
    Public WithEvents cmdPermessi As SytaVan.NTSButton
    Public WithEvents lbInfoUtenti As SytaVan.NTSLabel
    Public WithEvents lbBackColor2 As SytaVan.NTSLabel
    Public WithEvents lbBackColor5 As SytaVan.NTSLabel
    Public WithEvents lbBackColor1 As SytaVan.NTSLabel
    Public WithEvents lbBackColor4 As SytaVan.NTSLabel
    Public WithEvents lbBackColor3 As SytaVan.NTSLabel
    Public WithEvents lbBackColor7 As SytaVan.NTSLabel
    Public WithEvents lbBack6 As SytaVan.NTSLabel
    Public WithEvents cmdNotifiche As SytaVan.NTSButton
    ''' <summary>
    ''' A DevExpress bar manager docks its bars, such as NtsBar1, inside these four dock controls,
    ''' one for each edge.
    ''' </summary>
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbAllegati As SytaVan.NTSBarSubItem
    Public WithEvents tlbWeb As SytaVan.NTSBarMenuItem
    Public WithEvents tlbFile As SytaVan.NTSBarMenuItem
    Public WithEvents tlbClienti As SytaVan.NTSBarMenuItem
    Public WithEvents tlbArticoli As SytaVan.NTSBarMenuItem
    Public WithEvents tlbOfferte As SytaVan.NTSBarMenuItem
    Public WithEvents tlbOrdini As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDocumenti As SytaVan.NTSBarMenuItem
    Public WithEvents tlbWss As SytaVan.NTSBarMenuItem
    Public WithEvents fdSelectFile As SytaVan.NTSOpenFileDialog
    ''' <summary>
    ''' Each grid shows its data through one view (grvFile or grvUser) that holds a single column
    ''' (xx_file or xx_user).
    ''' </summary>
    Public WithEvents grFile As SytaVan.NTSGrid
    Public WithEvents grvFile As SytaVan.NTSGridView
    Public WithEvents xx_file As SytaVan.NTSGridColumn
    Public WithEvents cmdApriFile As SytaVan.NTSButton
    Public WithEvents grUser As SytaVan.NTSGrid
    Public WithEvents grvUser As SytaVan.NTSGridView
    Public WithEvents xx_user As SytaVan.NTSGridColumn
    Public WithEvents cmdAggLista As SytaVan.NTSButton

#Region "Eventi"
  ''' <summary>
  ''' Hosting code can subscribe to this NTSEventHandler event to learn when the control raises it.
  ''' </summary>
  Public Event AnnullaTopic As NTSEventHandler
#End Region
  Public oCallParams As CLE__CLDP
  Public oCleSoci As CLEXXSOCI

  ''' <summary>
  ''' None of these fields has an initializer, so object fields stay Nothing and lListaSel stays 0
  ''' until something assigns them, and code that reads them must allow for that.
  ''' </summary>
  Public dsTopic As DataSet

  Public oParent As FRM__CHIL
  Public strChiamante As String
  Public lListaSel As Integer
  Public strUserSel As String
  ''' <summary>
  ''' Typed only as Control, so code that needs members of a more specific control type must cast it
  ''' first.
  ''' </summary>
  Public ceFileGest As Control

End Class
