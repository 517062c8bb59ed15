''' <summary>
''' Both buttons close the form; only Cancel first sets Main.lblMesRet's text to "-1", which OK
''' leaves unchanged.
''' </summary>
Public Class fromMsg

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Main.lblMesRet.Text = "-1"
        Me.Close()
    End Sub

End Class
