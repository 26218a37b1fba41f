''' <summary>
''' Passes the text typed in TextBox1 to Methods.SavePassword when Button1 is clicked, confirms the
''' save, then clears and hides the form; Button2 closes it without saving.
''' </summary>
Public Class frmPassword
    Private myMethods As New Methods

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        myMethods.SavePassword(TextBox1.Text)
        MsgBox("Password Saved!", MsgBoxStyle.Information, "DKAppControl")
        ' Hide keeps this form instance alive, so clearing the box first means a reshown form does
        ' not still hold the last password typed.
        TextBox1.Text = ""
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
