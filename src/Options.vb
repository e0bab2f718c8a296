Public Class Options

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HPTextBox.Text = My.Settings.HP
        SearchTextBox.Text = My.Settings.Search
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Form1 reads both settings each time, so its Home button and search use them at once.
        My.Settings.HP = HPTextBox.Text
        My.Settings.Search = SearchTextBox.Text
        My.Settings.Save()
        Me.Close()
    End Sub
End Class
