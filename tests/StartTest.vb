''' <summary>
''' Checks what starting and quitting do: showing Form1 records it as g_BaseForm, copies the saved
''' target date into g_targetDate and opens FormActivate; Exit disposes the form and writes the
''' settings, which Reload after a Reset reads back.
''' </summary>
Public Class StartTest
    Inherits ProgramTest

    <Fact>
    Public Sub StartSetsTheGlobalsAndAsksForActivation()
        Dim form As Form1 = StartProgram()

        Assert.Same(form, Global.SpeedUpScanner.My.Globals.g_BaseForm)
        Assert.Equal(Global.SpeedUpScanner.My.Settings.targetDate, Global.SpeedUpScanner.My.Globals.g_targetDate)
        Assert.True(Global.SpeedUpScanner.My.MyProject.Forms.FormActivate.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgramAndSavesTheSettings()
        Global.SpeedUpScanner.My.Settings.Reset()
        Dim form As Form1 = StartProgram()

        form.ExitToolStripMenuItem.PerformClick()

        Assert.True(form.IsDisposed)
        Global.SpeedUpScanner.My.Settings.Reload()
        Assert.Equal(#1/1/2000#, Global.SpeedUpScanner.My.Settings.targetDate)
    End Sub
End Class
