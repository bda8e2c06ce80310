Imports System.IO

''' <summary>
''' Shows the flight details of the results grid as a page (ResultsBrowserHTML). Its menu saves
''' the same details to "My file".
''' </summary>
Public Class formResultsBrowser

    Private Sub formResultsBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ResultsBrowserIsCreated = True
        ApplyNewFontformResultsBrowser(My.Settings.FontInterface)
        If My.Settings.StartMax3 = True Then WindowState = FormWindowState.Maximized
        ToolTip1.Active = My.Settings.ToolTipsEnabled
        ToolTip1.InitialDelay = My.Settings.ToolTipsDelay * 1000
        ToolTip1.AutoPopDelay = My.Settings.ToolTipsDuration * 1000
        If File.Exists(My.Settings.SaveAirportDetailsPath) Then
            ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
            ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
        End If
    End Sub

    Private Sub formResultsBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ResultsBrowserIsCreated = False
        My.Settings.StartMax3 = (WindowState = FormWindowState.Maximized)
        My.Settings.Save()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SaveToMyFile(True)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        SaveToMyFile(False)
    End Sub

    ''' <summary>
    ''' Writes the details shown to "My file", as the page for an .htm or .html file and as text
    ''' otherwise; appended text starts with the Asterisks separator, as in the results grid.
    ''' </summary>
    Private Sub SaveToMyFile(ByVal Append As Boolean)
        If File.Exists(My.Settings.SaveAirportDetailsPath) = False Then
            MsgBox("You have not yet chosen 'My file', or it no longer exists. You can choose it by clicking 'Options', then 'My file', on the main program interface.")
            Exit Sub
        End If
        Dim Extn As String = Path.GetExtension(My.Settings.SaveAirportDetailsPath)
        Dim DetailsText As String
        If StrComp(Extn, ".htm", CompareMethod.Text) = 0 OrElse StrComp(Extn, ".html", CompareMethod.Text) = 0 Then
            DetailsText = ResultsBrowserHTML
        ElseIf Append = True Then
            DetailsText = vbCrLf & vbCrLf & Asterisks & ResultsBrowserText
        Else
            DetailsText = ResultsBrowserText
        End If
        Dim ReadText = New StreamWriter(My.Settings.SaveAirportDetailsPath, Append)
        ReadText.Write(DetailsText)
        ReadText.Close()
    End Sub

End Class
