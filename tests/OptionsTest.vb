''' <summary>
''' Checks that Tools &gt; Options run from Form1's menu copies the picked day into both
''' My.Globals.g_targetDate and My.Settings.targetDate on OK, and that Cancel leaves both at the
''' earlier choice. PickInOptions arms the answer with WhenShown before clicking, because the click
''' opens a modal dialog and returns only once the armed timer has closed it.
''' </summary>
Public Class OptionsTest
    Inherits ProgramTest

    Private Shared Sub PickInOptions(ByVal form As Form1, ByVal day As Date, ByVal ok As Boolean)
        WhenShown(Of OptionsForm)(Sub(options)
                                      options.DateTimePicker1.Value = day
                                      If ok Then options.OK_Button.PerformClick() Else options.Cancel_Button.PerformClick()
                                  End Sub)
        form.OptionsToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub OkStoresThePictureDateAndCancelDoesNot()
        Dim form As Form1 = StartProgram()

        PickInOptions(form, #12/15/2026#, True)
        Assert.Equal(#12/15/2026#, Global.SpeedUpScanner.My.Globals.g_targetDate)
        Assert.Equal(#12/15/2026#, Global.SpeedUpScanner.My.Settings.targetDate)

        PickInOptions(form, #1/2/2003#, False)
        Assert.Equal(#12/15/2026#, Global.SpeedUpScanner.My.Globals.g_targetDate)
        Assert.Equal(#12/15/2026#, Global.SpeedUpScanner.My.Settings.targetDate)
        form.Close()
    End Sub
End Class
