''' <summary>
''' Start window: clicking its start button shows the main form.
''' </summary>
Public Class First

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        main.Show()

    End Sub
End Class
