''' <summary>
''' Shows an about box whose caption, text and button labels are loaded from the GUI string
''' resources; two buttons hand a web address to the shell to open and another closes the form.
''' </summary>
Public Class AboutForm

    Private Sub btnWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebSite.Click
        Try
            ' Any exception from starting the handler is caught and dropped, so the form stays
            ' open and nothing is reported.
            Process.Start("http://servicetools.example")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        Try
            Process.Start("http://servicetools.example/donate.php?eldeTix")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Resources.GuiStrings.AboutText
        btnDonate.Text = My.Resources.GuiStrings.Donate
        btnWebSite.Text = My.Resources.GuiStrings.WebSite
        Me.Text = My.Resources.GuiStrings.AboutCaption
    End Sub
End Class
