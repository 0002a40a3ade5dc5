' Hosts a web browser with an address box so the user can browse to a page and confirm its
' address. Init stores the menu, app and call parameters, picks the company, builds the controls
' and hides the form. Load then prepares the address box and navigates once to whatever text it
' already holds, and the first activation makes the form visible. Each finished page writes its
' address back into the box without firing the box's change handler. Confirm sets bOk and closes,
' leaving the chosen address in edSiteLink.Text for the caller to read.
Option Strict On
Option Explicit On

Imports SytaVan.CLN__STD
Imports SytaVan.CLA__MENU

Imports System.Security.Principal
Imports System.Security.AccessControl

Partial Public Class FRMXXWEBP
    Inherits FRM__CHIL

  Public oCleSoci As CLEXXSOCI
  Public oCallParams As CLE__CLDP

#Region " Dichiarazione variabili "

  'Variables for result
  Public bOk As Boolean = False

#End Region

  ''' <summary>
  ''' Must run before the form is shown, because it builds the controls here. An empty Ditta falls
  ''' back to the application's company. The function always returns True.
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

    Me.InitializeComponent()
    ' Taken after InitializeComponent, so the user cannot shrink the form below its designed size.
    Me.MinimumSize = Me.Size
    MyBase.Opacity = 0

    Return True

  End Function


  Public Overridable Sub InitEntity(ByVal cleSoci As CLEXXSOCI)
    Try
      Me.oCleSoci = cleSoci
      ' From here on, remote events raised by the entity are routed to GestisciEventiEntity.
      AddHandler oCleSoci.RemoteEvent, AddressOf Me.GestisciEventiEntity
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

#Region " Inizializzazione Form "

  Public Overridable Sub InitControls()
    'Initializza i controlli passati all'oggetto di gestione
    Me.InitControlsBeginEndInit(Me, False)
    Try
      'start MASCHERA SPECIFIC CONTROL SET
      Me.edSiteLink.NTSSetParam(oMenu, oApp.Tr(Me, 129827789718609384, "Link al sito"), 0)
      Me.NTSScriptExec("InitControls", Me, Nothing)
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try


    Me.InitControlsBeginEndInit(Me, True)


  End Sub

  Public Overridable Sub FRMXXWEBP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      Me.InitControls()
      Me.NTSDisableEnterComeTab()
      ' Simulates an Enter key press so the text already in the box is loaded as soon as the form
      ' opens.
      Me.edSiteLink_KeyDown(Me, New KeyEventArgs(Keys.Enter))
      Me.GctlSetRoules()
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub FRMXXWEBP_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
    Try
      ' Undoes the zero opacity set in Init, so the form appears only once it is fully set up.
      MyBase.Opacity = 100
      Me.edSiteLink.Focus()
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

#End Region

  Public Overridable Sub wbPage_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbPage.DocumentCompleted
    Try
      ' DocumentCompleted also fires for frames inside a page; only the event for the top-level
      ' page's own URL goes on to update the box.
      If Not e.Url.Equals(Me.wbPage.Url) Then Exit Sub
      ' The handler is detached while the text is written, so that writing the loaded address does
      ' not start another navigation.
      RemoveHandler edSiteLink.ValidatedAndChanged, AddressOf edSiteLink_ValidatedAndChanged
      Me.edSiteLink.Text = e.Url.ToString
      AddHandler edSiteLink.ValidatedAndChanged, AddressOf edSiteLink_ValidatedAndChanged
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub edSiteLink_ValidatedAndChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edSiteLink.ValidatedAndChanged
    Try
      Me.wbPage.Navigate(Me.edSiteLink.Text)
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub edSiteLink_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edSiteLink.KeyDown
    Try
      ' Enter loads the typed address and F5 reloads the current page; any other key is ignored.
      Select Case e.KeyCode
        Case Keys.Enter
          Me.wbPage.Navigate(Me.edSiteLink.Text)
        Case Keys.F5
          Me.wbPage.Refresh()
      End Select
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub cmdIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIndietro.Click
    Try
      Me.wbPage.GoBack()
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
    Try
      Me.Close()
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

  Public Overridable Sub cmdConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConferma.Click
    Try
      ' For Google Maps addresses "&output=js" is removed, so that "…?q=x&output=js" becomes
      ' "…?q=x" before the address is accepted.
      If Me.edSiteLink.Text.IndexOf("maps.google") > -1 Then
        Me.edSiteLink.Text = Me.edSiteLink.Text.Replace("&output=js", "")
      End If
      ' bOk is set before Close, so the caller sees it once the form is closed.
      Me.bOk = True
      Me.Close()
    Catch ex As Exception
      Dim sStackTrace$ = GestError(ex, Me, , , oApp.ErrorLogFile)
    End Try
  End Sub

End Class
