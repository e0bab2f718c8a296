Public Class _HP

    Private Sub _HP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HPTextBox.Text = My.Settings.HP
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The entered homepage is stored and First is cleared, so the next start goes straight to it.
        My.Settings.HP = HPTextBox.Text
        My.Settings.First = False
        My.Settings.Save()
        Form1.WebBrowser1.Navigate(My.Settings.HP)
        Me.Close()
    End Sub
End Class
