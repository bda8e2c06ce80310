''' <summary>
''' The program's name and version, and an OK button.
''' </summary>
Public Class formAbout

    Private Sub formAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplyNewFontformAbout(My.Settings.FontInterface)
        Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
