Public Class formAbout

    ' A closed dialog is only hidden and its Load runs once, so the texts are set each time it is
    ' shown, in the language chosen meanwhile.
    Private Sub formAbout_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Me.Text = Lang.About & " " & Application.ProductName
        lblName.Text = Application.ProductName & " 1.0"
        lblDescription.Text = Lang.Description
    End Sub

End Class
