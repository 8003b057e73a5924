''' <summary>
''' Covers reminders: adding one from the menu, editing and deleting through the manage window, and
''' the reminder dialogs shown at start. Reminder rows are inserted straight into tbl_Reminders as
''' id, name, due date, due odometer and vehicle name.
''' </summary>
Public Class ReminderTests
    <Fact>
    Public Sub NewReminderIsDueAtOdometerPlus3000()
        Dim db As String = Pocket.Prepare("reminder", "Car")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem14)
        Ui.Nag()
        Dim reminder = Ui.WaitFor(Of frm_Reminder)()
        ' Index 3 is Tune up, and its due odometer is the vehicle's 20000 plus 3000 = 23000.
        Ui.Invoke(Sub() reminder.cb_description.SelectedIndex = 3)
        Pocket.Close(reminder.OK_Button, reminder)
        Pocket.Quit(main, program)
        Assert.Equal({"23000"}, Pocket.Sql(db, "SELECT Odometer FROM tbl_Reminders WHERE Name='Tune up' AND Vehicle_Name='Car'"))
    End Sub

    <Fact>
    Public Sub ManageRemindersEditsAndDeletes()
        Dim db As String = Pocket.Prepare("manage", "Car")
        Pocket.Sql(db, "INSERT INTO tbl_Reminders VALUES(0, 'Tune up', '2099-01-01', '30000', 'Car')")
        Dim program = Pocket.Start()
        Dim main = Pocket.Main()
        Ui.Click(main.MenuItem37)
        Ui.Nag()
        Dim manage = Ui.WaitFor(Of frm_ManageReminders)()
        Ui.Invoke(Sub() manage.ListView1.Items(0).Selected = True)
        ' Button2 edits the selected reminder in frm_Reminder. The rename must show in the list at
        ' once, before Button3 deletes the reminder and Button4 closes the window.
        Ui.Click(manage.Button2)
        Dim reminder = Ui.WaitFor(Of frm_Reminder)()
        Assert.Equal("Tune up", Ui.Invoke(Function() CStr(reminder.cb_description.SelectedItem)))
        Ui.Invoke(Sub() reminder.cb_description.SelectedItem = "Rotate tires")
        Pocket.Close(reminder.OK_Button, reminder)
        Assert.Equal("Rotate tires", Ui.Invoke(Function() manage.ListView1.Items(0).Text))
        Ui.Invoke(Sub() manage.ListView1.Items(0).Selected = True)
        Ui.Click(manage.Button3)
        Pocket.Close(manage.Button4, manage)
        Pocket.Quit(main, program)
        Assert.Empty(Pocket.Sql(db, "SELECT ID FROM tbl_Reminders"))
    End Sub

    <Fact>
    Public Sub DueRemindersByDateAndByOdometerAreShownAtStart()
        Dim db As String = Pocket.Prepare("due", "Car")
        ' Tune up is due both by its past date and by odometer 19000 ≤ 20000. Rotate tires is due
        ' only by odometer, and Radiator flush by neither. So exactly two dialogs appear, in id
        ' order, before the main window.
        Pocket.Sql(db, "INSERT INTO tbl_Reminders VALUES(0, 'Tune up', '2000-01-01', '19000', 'Car')")
        Pocket.Sql(db, "INSERT INTO tbl_Reminders VALUES(1, 'Rotate tires', '2099-01-01', '19000', 'Car')")
        Pocket.Sql(db, "INSERT INTO tbl_Reminders VALUES(2, 'Radiator flush', '2099-01-01', '25000', 'Car')")
        Dim program = Pocket.Start()
        Dim shown As New List(Of String)
        For i As Integer = 1 To 2
            Dim due = Ui.WaitFor(Of frm_ReminderDialog)()
            shown.Add(Ui.Invoke(Function() due.lb_name.Text))
            Pocket.Close(due.OK_Button, due)
        Next
        Pocket.Quit(Pocket.Main(), program)
        Assert.Equal({"Tune up", "Rotate tires"}, shown)
    End Sub

    <Fact>
    Public Sub VehicleWithoutOdometerStartsWithItsReminder()
        Dim db As String = Pocket.Prepare("no-odometer", "Car")
        ' With a NULL odometer and a pending reminder, the start must still reach the main window
        ' and quit.
        Pocket.Sql(db, "UPDATE tbl_Vehicles SET Current_Odometer=NULL")
        Pocket.Sql(db, "INSERT INTO tbl_Reminders VALUES(0, 'Tune up', '2099-01-01', '30000', 'Car')")
        Dim program = Pocket.Start()
        Pocket.Quit(Pocket.Main(), program)
    End Sub
End Class
