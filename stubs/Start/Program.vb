' Stand-in for the ERP host's menu: opens SytaVan child forms (or places tiles on host forms) by name,
' through the same CLE__MENU.RunChild that the add-on uses. Not the real host; see README.md.
'   mono Start.exe NAME [key=value ...] [+ NAME [key=value ...] ...]
' keys: the CLE__CLDP fields (strPar1..5, dPar1..3, bPar1..5, strOpen, strParam), ditta, strCommand, bModal;
' for NTSXXCOLL/NTSXXCOLB the record the tile describes: codditt and spd_* (spd_tipo, spd_tipork, spd_anno ...);
' for FRMXXNEWP the document it is called from: conto, tipork, anno, serie, numero (td_vers).
' Tiles load synchronously (bPar5=1) unless bPar5 is given.
Imports System.Globalization
Imports System.Reflection

Namespace SytaVan

    Public Module Avvio

        <STAThread>
        Public Function Main(ByVal args() As String) As Integer
            If args.Length = 0 Then
                Console.Error.WriteLine("Uso: Start.exe NOME [chiave=valore ...]")
                Return 2
            End If
            Italiano()
            Application.EnableVisualStyles()
            ' Several names, each with its parameters, separated by "+": side by side in one process, as on the host's
            ' screen (drag and drop between them); the program ends when the last window closes.
            Dim oMenu As New CLE__MENU
            Dim oContesto As New ApplicationContext
            Dim nAperte As Integer = 0, nLeft As Integer = 0
            Dim aGruppo As New List(Of String)
            For Each strArg As String In args.Concat({"+"})
                If strArg <> "+" Then aGruppo.Add(strArg) : Continue For
                Dim frm As Form = Apri(oMenu, aGruppo.ToArray)
                aGruppo.Clear()
                If frm Is Nothing OrElse frm.IsDisposed Then Continue For
                frm.Location = New Point(nLeft, 0)
                nLeft = frm.Right
                nAperte += 1
                AddHandler frm.FormClosed, Sub()
                                               nAperte -= 1
                                               If nAperte = 0 Then oContesto.ExitThread()
                                           End Sub
            Next
            If nAperte = 0 Then Return 1
            Application.Run(oContesto)
            Return 0
        End Function

        ''' <summary>The host runs in Italian: dates and numbers read and parse one way, whatever the machine's language.</summary>
        Public Sub Italiano()
            Dim it As CultureInfo = CultureInfo.GetCultureInfo("it-IT")
            CultureInfo.DefaultThreadCurrentCulture = it
            CultureInfo.DefaultThreadCurrentUICulture = it
            Threading.Thread.CurrentThread.CurrentCulture = it
            Threading.Thread.CurrentThread.CurrentUICulture = it
        End Sub

        ''' <summary>Builds the menu, then opens NAME with its parameters (args as on the command line): the opened form.</summary>
        Public Function Apri(ByVal ParamArray args() As String) As Form
            Return Apri(New CLE__MENU, args)
        End Function

        ''' <summary>
        ''' Opens args(0) with the parameters key=value that follow, as the host's menu would: a child form through
        ''' RunChild (FRMXXFILT modal, then the wall with the filter it returns), or a tile on a host form.
        ''' Returns the form opened (shown; disposed for a modal child), Nothing when it did not open.
        ''' </summary>
        Public Function Apri(ByVal oMenu As CLE__MENU, ByVal ParamArray args() As String) As Form
            Dim strNome As String = args(0).ToUpperInvariant
            Dim oParam As New CLE__CLDP
            Dim strDitta As String = oMenu.App.Ditta
            Dim strCommand As String = ""
            Dim bModal As Boolean = False
            Dim dttRecord As DataTable = Nothing
            Dim aDati As New List(Of String)

            For Each strArg As String In args.Skip(1)
                Dim i As Integer = strArg.IndexOf("="c)
                If i <= 0 Then Throw New ArgumentException("Parametro non valido: " & strArg)
                Dim strChiave As String = strArg.Substring(0, i)
                Dim strValore As String = strArg.Substring(i + 1)
                Dim f As FieldInfo = GetType(CLE__CLDP).GetField(strChiave, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If f IsNot Nothing AndAlso f.FieldType IsNot GetType(Object) Then
                    f.SetValue(oParam, Valore(strValore, f.FieldType))
                    aDati.Add(f.Name)
                ElseIf strChiave.ToLowerInvariant = "ditta" Then
                    strDitta = strValore
                ElseIf strChiave.ToLowerInvariant = "strcommand" Then
                    strCommand = strValore
                ElseIf strChiave.ToLowerInvariant = "bmodal" Then
                    bModal = CBool(Valore(strValore, GetType(Boolean)))
                ElseIf strChiave.ToLowerInvariant.StartsWith("spd_") OrElse strChiave.ToLowerInvariant = "codditt" Then
                    If dttRecord Is Nothing Then dttRecord = NuovoRecord()
                    dttRecord.Rows(0)(strChiave.ToLowerInvariant) = strValore
                ElseIf {"conto", "tipork", "anno", "serie", "numero", "td_vers"}.Contains(strChiave.ToLowerInvariant) Then
                    ' The document row that the host's document forms hand FRMXXNEWP in ctlPar1.
                    If oParam.ctlPar1 Is Nothing Then oParam.ctlPar1 = New DataTable("DOCUMENTO").Rows.Add()
                    DirectCast(oParam.ctlPar1, DataRow).Table.Columns.Add(strChiave.ToLowerInvariant)
                    DirectCast(oParam.ctlPar1, DataRow)(strChiave.ToLowerInvariant) = strValore
                Else
                    Throw New ArgumentException("Parametro sconosciuto: " & strChiave)
                End If
            Next

            If strNome.StartsWith("NTSXX") Then
                ' The host loads its tiles synchronously unless bPar5 says otherwise.
                If Not aDati.Contains("bPar5") Then oParam.bPar5 = True
                Select Case strNome
                    Case "NTSXXCOLL", "NTSXXCOLB"
                        If dttRecord IsNot Nothing Then
                            If NTSCStr(dttRecord.Rows(0)("codditt")) = "" Then dttRecord.Rows(0)("codditt") = strDitta
                            oParam.ctlPar1 = dttRecord
                        End If
                    Case "NTSXXUSER"
                        If oParam.strPar1 = "" Then oParam.strPar1 = oMenu.App.User.Nome
                    Case "NTSXXLISR"
                        If Not aDati.Contains("dPar1") Then oParam.dPar1 = -1
                End Select
                Return ApriTile(oMenu, strNome, strDitta, oParam)
            End If

            If strNome = "FRMXXFILT" Then
                If oMenu.RunChild("SytaVan", "FRMXXFILT", "", strDitta, "", "BNXXSOCI", oParam, strCommand, True, True) Is Nothing Then Return Nothing
                Dim oParamBacheca As New CLE__CLDP With {.ctlPar1 = oParam.ctlPar1}
                Return oMenu.RunChild("SytaVan", "FRMXXVIMP", "", strDitta, "", "BNXXSOCI", oParamBacheca, "", False, True)
            End If

            Return oMenu.RunChild("SytaVan", strNome, "", strDitta, "", "BNXXSOCI", oParam, strCommand, bModal, True)
        End Function

        ''' <summary>Places tile strNome on a plain host form and, once the form loads, gives it its parameters.</summary>
        Private Function ApriTile(ByVal oMenu As CLE__MENU, ByVal strNome As String, ByVal strDitta As String, ByVal oParam As CLE__CLDP) As Form
            Dim tipo As Type = GetType(NTSXXVISP).Assembly.GetType("SytaVan." & strNome, True, True)
            Dim ctl As NTSUserControl = DirectCast(Activator.CreateInstance(tipo), NTSUserControl)
            Dim frm As New FRM__CHIL
            frm.oMenu = oMenu
            frm.oApp = oMenu.App
            frm.DittaCorrente = strDitta
            frm.Text = strNome
            frm.Name = strNome
            If TypeOf ctl Is NTSXXVISP Then
                frm.ClientSize = New Size(640, 480)
                ctl.Dock = DockStyle.Fill
            Else
                frm.ClientSize = New Size(Math.Max(ctl.Width + 40, 320), Math.Max(ctl.Height + 40, 160))
                ctl.Location = New Point(20, 20)
            End If
            frm.Controls.Add(ctl)
            Dim oCtl As Object = ctl
            AddHandler frm.Load, Sub() oCtl.NTSSetParam(oMenu, "", "BN__MENU", oParam)
            frm.Show()
            Return frm
        End Function

        ''' <summary>Row 0 describes the ERP record of an NTSXXCOLL tile, with the SUPOSTD columns it reads.</summary>
        Private Function NuovoRecord() As DataTable
            Dim dtt As New DataTable("SUPOSTD")
            For Each strCol As String In {"spd_tipo", "codditt", "spd_tipork", "spd_serie", "spd_codart", "spd_path", "spd_idfile"}
                dtt.Columns.Add(strCol, GetType(String)).DefaultValue = ""
            Next
            For Each strCol As String In {"spd_anno", "spd_numdoc", "spd_vers", "spd_conto", "spd_int1"}
                dtt.Columns.Add(strCol, GetType(Integer)).DefaultValue = 0
            Next
            dtt.Rows.Add(dtt.NewRow)
            Return dtt
        End Function

        Private Function Valore(ByVal strValore As String, ByVal tipo As Type) As Object
            If tipo Is GetType(Boolean) Then
                Return {"1", "S", "SI", "TRUE", "Y", "YES"}.Contains(strValore.Trim.ToUpperInvariant)
            End If
            Return Convert.ChangeType(strValore, tipo, CultureInfo.InvariantCulture)
        End Function
    End Module

End Namespace
