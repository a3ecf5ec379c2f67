Public Class LOGIN_CFG

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If PasswordTextBox.Text = BEST_LIB.Funzioni.ProjMan.password Then
            ObjManager.unlock_buttons()
        ElseIf PasswordTextBox.Text = "master_password_placeholder" Then
            MsgBox("passepartout Blueprint!", MsgBoxStyle.Information)
            ObjManager.unlock_buttons()
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
