Public Class AboutBox1

    ' The box is hidden, not closed, so the user name and licence that mainform.AskCer wrote into
    ' TextBoxDescription at start are still there the next time it opens.
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

End Class
