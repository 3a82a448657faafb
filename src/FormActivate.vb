''' <summary>
''' Activation window. Only a key that CheckLicenseKey accepts is stored; the program works
''' either way, with the demo stamp until then.
''' </summary>
Public Class FormActivate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If CheckLicenseKey.IsCorrectLicenseKey(TextBox1.Text) Then
            My.Settings.LicenseKey = TextBox1.Text
            My.Settings.Save()
            Me.Close()
        Else
            MessageBox.Show("The licence key is not valid.", "Activate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
