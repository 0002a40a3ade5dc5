Public Class Smoke
    <Fact>
    Public Sub Runs()
        Dim f As New Form
        f.Show() : f.Close()
        Assert.True(True)
    End Sub
End Class
