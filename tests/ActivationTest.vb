''' <summary>
''' Checks that FormActivate refuses a key CheckLicenseKey rejects, including an empty one: the
''' refusal is the only message shown, the stored key stays empty, and the window stays open until
''' Cancel closes it.
''' </summary>
Public Class ActivationTest
    Inherits ProgramTest

    <Theory>
    <InlineData("ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ")>
    <InlineData("")>
    Public Sub RefusedKeyStoresNothing(ByVal key As String)
        Dim window As New FormActivate()
        window.Show()
        window.TextBox1.Text = key

        Dim messages As List(Of String) = AnswerMessages("OK")
        window.OK_Button.PerformClick()

        Assert.Equal({"The licence key is not valid."}, messages)
        Assert.Equal("", Global.SpeedUpScanner.My.Settings.LicenseKey)
        Assert.True(window.Visible)
        window.Cancel_Button.PerformClick()
        Assert.False(window.Visible)
    End Sub
End Class
