''' <summary>
''' Drives the Options dialog twice on a freshly created database, then restarts the program to
''' check that the chosen units and rate come back both in Config and in the dialog's controls.
''' </summary>
Public Class OptionsTests
    ''' <summary>Units and rate are saved in config.mvc, read back on the next start and shown again in Options.</summary>
    <Fact>
    Public Sub OptionsAreSavedAndReadBackOnTheNextStart()
        Dim program = FirstRun.Create(FirstRun.TempDb("mva-options.mva"))
        Ui.Click(Ui.WaitFor(Of frm_Main)().OptionsToolStripMenuItem)
        ' On a new database a notice mentioning configuring is answered before the Options window
        ' can be waited for.
        Assert.Contains("configure", Ui.Answer("OK"))
        Dim os = Ui.WaitFor(Of Options)()
        Ui.Invoke(Sub()
                      os.cb_distance.SelectedIndex = 1
                      os.cb_volume.SelectedIndex = 2
                  End Sub)
        Ui.Click(os.OK_Button)
        FirstRun.Gone(os)
        Assert.Equal(0.36D, Config.MileageRate) ' the default rate, kept
        Ui.Click(Ui.WaitFor(Of frm_Main)().OptionsToolStripMenuItem)
        os = Ui.WaitFor(Of Options)()
        Ui.Invoke(Sub() os.TextBox1.Text = "0.42")
        Ui.Click(os.OK_Button)
        FirstRun.Quit(program)

        program = Desktop.Start()
        Ui.Click(Ui.WaitFor(Of frm_Main)().OptionsToolStripMenuItem)
        os = Ui.WaitFor(Of Options)()
        ' Config keeps the short volume text ltr while the combo box shows Litres; distance index
        ' 1 and volume index 2 must read back this way.
        Assert.Equal("Kilometres ltr 0.42", Config.Distance & " " & Config.Volume & " " & Config.MileageRate)
        Assert.Equal("Kilometres Litres 0.42", Ui.Invoke(Function() os.cb_distance.Text & " " & os.cb_volume.Text & " " & os.TextBox1.Text))
        Ui.Click(os.Cancel_Button)
        FirstRun.Quit(program)
    End Sub
End Class
