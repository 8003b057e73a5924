Imports System.Threading.Tasks

''' <summary>Starts the desktop program in the test, as its own start does.</summary>
Public Module Desktop
    Public ReadOnly ConfigFile As String = IO.Path.Combine(Application.StartupPath, "config.mvc")

    ''' <summary>Starts the desktop program as its own start does (splash screen, then frm_Main).</summary>
    Public Function Start() As Task
        Return Ui.Start(Sub()
                         ' The program's module state begins as in a new process.
                         Config.filepath = Nothing
                         Config.active_Vehicle = Nothing
                         Config.lastActive_Vehicle = ""
                         Config.editvehicle = False
                         Config.activeEditID = ""
                         Config.active_EntryType = "0"
                         Config.optionsNotSet = "0"
                         Config.Distance = ""
                         Config.Volume = ""
                         Config.MileageRate = 0.36D
                         Dim failure As Exception = Nothing
                         Dim app As New My.MyApplication()
                         AddHandler app.UnhandledException, Sub(sender, e)
                                                                failure = e.Exception
                                                                e.ExitApplication = True
                                                            End Sub
                         app.Run(New String() {})
                         If failure IsNot Nothing Then Throw New Exception("The program failed: " & failure.ToString(), failure)
                     End Sub)
    End Function

End Module
