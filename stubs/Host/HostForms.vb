' Stand-in for the ERP host: the plain windows the host shows on its own - a child form that only the host
' has (it shows what it was asked to open) and the zoom pick list. Not the real host; see README.md.
Imports System.Reflection

Namespace SytaVan

    ''' <summary>A host-only child (FRMSUUSER, FRMVEBOLL, FRM__CLIE ...): shows its name, command and parameters.</summary>
    Public Class FRM__HOST
        Inherits Form

        Public ReadOnly strChild As String
        Public ReadOnly strCommand As String
        Public ReadOnly oParam As Object
        Public ReadOnly Testo As String
        Private ReadOnly txtInfo As New TextBox
        Private WithEvents cmdChiudi As New Button

        Public Sub New(ByVal strProgetto As String, ByVal strNome As String, ByVal strTitolo As String, ByVal strDitta As String, ByVal strDll As String, ByVal oParametri As Object, ByVal strComando As String)
            strChild = strNome
            strCommand = strComando
            oParam = oParametri
            Dim sb As New Text.StringBuilder
            sb.AppendLine("Programma: " & strProgetto & "    Form: " & strNome & "    Dll: " & strDll)
            If strTitolo <> "" Then sb.AppendLine("Titolo: " & strTitolo)
            sb.AppendLine("Ditta: " & strDitta)
            sb.AppendLine("Comando: " & strComando)
            sb.AppendLine("Parametri:")
            If oParametri Is Nothing Then
                sb.AppendLine("  (nessuno)")
            ElseIf TypeOf oParametri Is CLE__CLDP Then
                For Each f As FieldInfo In GetType(CLE__CLDP).GetFields()
                    Dim v As Object = f.GetValue(oParametri)
                    If v Is Nothing OrElse v.Equals("") OrElse v.Equals(0.0) OrElse v.Equals(False) Then Continue For
                    sb.AppendLine("  " & f.Name & " = " & Descrivi(v))
                Next
            Else
                sb.AppendLine("  " & Descrivi(oParametri))
            End If
            Testo = sb.ToString
            Text = If(strTitolo <> "", strTitolo, strNome)
            Name = strNome
            ClientSize = New Size(520, 280)
            txtInfo.Multiline = True
            txtInfo.ReadOnly = True
            txtInfo.ScrollBars = ScrollBars.Vertical
            txtInfo.Dock = DockStyle.Fill
            txtInfo.Lines = Testo.Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            cmdChiudi.Text = "Chiudi"
            cmdChiudi.Dock = DockStyle.Bottom
            Controls.Add(txtInfo)
            Controls.Add(cmdChiudi)
            ActiveControl = cmdChiudi
        End Sub

        Private Shared Function Descrivi(ByVal v As Object) As String
            If TypeOf v Is DataTable Then
                Dim dtt As DataTable = DirectCast(v, DataTable)
                Return "tabella " & dtt.TableName & " (" & dtt.Rows.Count & " righe)" & If(dtt.Rows.Count > 0, ": " & Descrivi(dtt.Rows(0)), "")
            ElseIf TypeOf v Is DataRow Then
                Dim dr As DataRow = DirectCast(v, DataRow)
                Return String.Join(", ", dr.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & NTSCStr(dr(c))))
            End If
            Return v.ToString
        End Function

        Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
            Close()
        End Sub
    End Class

    ''' <summary>The zoom: the rows of a host table; OK (or double-click, or Enter) chooses the current row.</summary>
    Public Class FRM__ZOOM
        Inherits Form

        Public ReadOnly Righe As DataTable
        ''' <summary>The chosen row (tests may set it and answer OK).</summary>
        Public RigaScelta As DataRow
        Public ReadOnly grRighe As New DataGridView
        Private WithEvents cmdOk As New Button
        Private WithEvents cmdAnnulla As New Button

        Public Sub New(ByVal strZoom As String, ByVal dtt As DataTable)
            Righe = dtt
            Text = strZoom
            Name = strZoom
            ClientSize = New Size(560, 360)
            grRighe.Dock = DockStyle.Fill
            grRighe.ReadOnly = True
            grRighe.AllowUserToAddRows = False
            grRighe.AllowUserToDeleteRows = False
            grRighe.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grRighe.MultiSelect = False
            grRighe.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grRighe.DataSource = dtt
            AddHandler grRighe.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then Scegli()
            Dim pnBottoni As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            cmdAnnulla.Text = "Annulla"
            cmdOk.Text = "OK"
            pnBottoni.Controls.Add(cmdAnnulla)
            pnBottoni.Controls.Add(cmdOk)
            Controls.Add(grRighe)
            Controls.Add(pnBottoni)
            AcceptButton = cmdOk
            CancelButton = cmdAnnulla
        End Sub

        Private Sub Scegli()
            If grRighe.CurrentRow Is Nothing Then Return
            RigaScelta = DirectCast(grRighe.CurrentRow.DataBoundItem, DataRowView).Row
            DialogResult = DialogResult.OK
        End Sub

        Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
            Scegli()
        End Sub

        Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
            DialogResult = DialogResult.Cancel
        End Sub
    End Class

End Namespace
