''' <summary>
''' Borderless image preview that a file or article tile opens under the pointer. It never takes
''' the focus, so the tile keeps receiving MouseMove and closes it (Hide + Dispose).
''' </summary>
Partial Public Class BNXXIMAG
    Inherits System.Windows.Forms.Form

    Public oApp As CLE__APP

    ' Largest side of the preview, in pixels.
    Public nMaxLato As Integer = 300

    Public Function Init(ByVal App As CLE__APP) As Boolean
        oApp = App
        InitializeComponent()
        Return True
    End Function

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Shows strFile scaled to fit nMaxLato, with its top edge at ptScreen.Y and centred on
    ''' ptScreen.X, inside the screen's working area. A missing or unreadable file shows nothing.
    ''' </summary>
    Public Sub SettaImage(ByVal strFile As String, ByVal ptScreen As System.Drawing.Point)
        Try
            If Not IO.File.Exists(strFile) Then Return
            ' The bitmap is copied out of a memory stream, so the file stays unlocked.
            Dim img As Image
            Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(strFile))
                Using imgFile As Image = Image.FromStream(ms)
                    img = New Bitmap(imgFile)
                End Using
            End Using
            Dim dScala As Double = Math.Min(1, Math.Min(nMaxLato / img.Width, nMaxLato / img.Height))
            Dim sz As New Size(Math.Max(1, CInt(img.Width * dScala)) + 2, Math.Max(1, CInt(img.Height * dScala)) + 2)
            Dim rcArea As Rectangle = Screen.FromPoint(ptScreen).WorkingArea
            Dim x As Integer = Math.Max(rcArea.Left, Math.Min(ptScreen.X - sz.Width \ 2, rcArea.Right - sz.Width))
            Dim y As Integer = Math.Max(rcArea.Top, Math.Min(ptScreen.Y, rcArea.Bottom - sz.Height))
            If pbImage.Image IsNot Nothing Then pbImage.Image.Dispose()
            pbImage.Image = img
            Bounds = New Rectangle(x, y, sz.Width, sz.Height)
            Show()
        Catch ex As Exception
        End Try
    End Sub

End Class
