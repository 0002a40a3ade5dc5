''' <summary>
''' Overrides NTSSetParam to run the base setup and then shrink the user entry to a compact 151×32
''' layout, renaming the control from "NTSXXUSER".
''' </summary>
Public Class NTSXXMIUS

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal NomeCampo As String, ByVal ChildChiamante As String, ByRef Param As CLE__CLDP)
        MyBase.NTSSetParam(Menu, NomeCampo, ChildChiamante, Param)
        imgUser.Size = New Size(35, 30) '35,30
        lbNome.Location = New Point(36, 3)
        lbAzienda.Location = New Point(37, 15)
        pnAll.Size = New Size(151, 32)
        lbBack.Size = New Size(147, 28)
        ' This 32-pixel height is the step that AggiungiUtente's stacking loop spaces entries by.
        Me.Size = New Size(151, 32)
        If Me.Name = "NTSXXUSER" Then
            Me.Name = "NTSXXMIUS" 'Rinominata classe perchè creava confusione con "NTSXXUSER" in controllo erede
        End If
    End Sub
End Class
