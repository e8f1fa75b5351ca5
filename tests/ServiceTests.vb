''' <summary>
''' Tests of service records and the reminders they produce, driven through the service and reminder
''' forms against a fresh database. A service type row is inserted straight into its table before
''' Start, so the program's lookups include it. That row carries the repeat distance, the repeat
''' time with its units, and whether the next interval counts from the actual record or from the
''' scheduled reminder. AddService goes through Add, fills name, date and odometer, and saves.
''' Reminders reads the reminder table in key order. In these tests each service keeps a single
''' reminder, which the next record of that service replaces.
''' </summary>
Public Class ServiceTests
    ''' <summary>
    ''' The key is the lowercased name, and time repetition is switched on with "1" for every type.
    ''' Pass "0" and 0 for distOn and dist to make a time-only type.
    ''' </summary>
    Private Sub ServiceType(ByVal name As String, ByVal distOn As String, ByVal dist As Double, ByVal time As String, ByVal units As String, ByVal fromLast As String)
        Sql("INSERT INTO AutoFileSTyp (REC_ID,REC_STATUS,[Key],Service,RepeatDistOn,RepeatDist,RepeatTimeOn,RepeatTime,RepeatUnits,FromLast,Notes) VALUES (0,8,@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)",
            name.ToLower, name, distOn, dist, "1", time, units, fromLast, "")
    End Sub

    Private Sub AddService(ByVal name As String, ByVal day As Date, ByVal odometer As String)
        MyList.mnuAdd.PerformClick()
        MyEditService.cboService.Text = name
        MyEditService.dtDate.Value = day
        MyEditService.txtOdometer.Text = odometer
        MyEditService.mnuSave.PerformClick()
    End Sub

    Private Function Reminders() As List(Of Object())
        Return Rows("SELECT [Key], Service, [Date], Odometer FROM AutoFileSRem ORDER BY [Key]")
    End Function

    <Fact>
    Public Sub ServiceRecordWritesAndReplacesItsReminder()
        OnUi(Sub()
                 NewDatabase()
                 ' Oil Change repeats every 5000 miles or 3 months, counted from the actual
                 ' record.
                 ServiceType("Oil Change", "1", 5000, "3", "months", "actual")
                 Start()
                 SelectVehicle("Alpha")
                 Main.btnService.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 ' As with fuel, a new service form prefills a partial odometer.
                 Assert.Equal("045", MyEditService.txtOdometer.Text)
                 MyEditService.cboService.Text = "Oil Change"
                 MyEditService.dtDate.Value = New Date(2026, 12, 15)
                 MyEditService.txtOdometer.Text = "045200"
                 MyEditService.txtTotal.Text = "100"
                 MyEditService.txtParts.Text = "60"
                 MyEditService.txtLabor.Text = "30"
                 MyEditService.txtTax.Text = "10"
                 MyEditService.mnuSave.PerformClick()
                 ' The record key is the vehicle key, a dash, 9999999.9 - 45200 = 9954799.9, the
                 ' date as yyyyMMdd and the lowercased service name. The four amounts are stored
                 ' as entered.
                 Assert.Equal({CarA & "-9954799.920261215oil change", "Oil Change", "20261215", 45200.0, 100.0, 60.0, 30.0, 10.0},
                              Rows("SELECT [Key], Service, [Date], Odometer, Cost, Parts, Labor, Tax FROM AutoFileSDat").Single)
                 ' The reminder adds the interval to the record: 45200 + 5000 = 50200, due three
                 ' months after the record date. Its key is the vehicle key, a tilde, the due
                 ' reading padded to six digits, the due date and the service name.
                 Assert.Equal({CarA & "~05020020270315oil change", "Oil Change", "20270315", 50200.0}, Reminders.Single)
                 Assert.Equal({"45200"}, GridText(MyList.c1GridMain, 1))

                 SelectRow(MyList.c1GridMain, 1, "45200")
                 MyList.mnuView.PerformClick()
                 Assert.Contains("Parts: $60.00", MyViewer.txtViewer.Text)
                 Assert.Contains("Labor: $30.00", MyViewer.txtViewer.Text)
                 Assert.Contains("Tax: $10.00", MyViewer.txtViewer.Text)
                 ' Three fields are blanked so that the check after Edit proves the service,
                 ' odometer and parts are reloaded from the stored record.
                 MyEditService.cboService.Text = ""
                 MyEditService.txtOdometer.Text = ""
                 MyEditService.txtParts.Text = ""
                 MyViewer.MenuEdit.PerformClick()
                 Assert.Equal({"Oil Change", "045200", "60.00"}, {MyEditService.cboService.Text, MyEditService.txtOdometer.Text, MyEditService.txtParts.Text})
                 MyEditService.txtNotes.Text = "Filter too"
                 MyEditService.mnuSave.PerformClick()
                 ' Only the notes changed, and the edit still leaves a single record.
                 Assert.Equal("Filter too", Rows("SELECT Notes FROM AutoFileSDat").Single()(0))

                 ' "actual" counts from the new record; the old reminder is replaced.
                 AddService("Oil Change", New Date(2027, 3, 10), "050100")
                 ' 50100 + 5000 = 55100, due three months after the new record's date. Single
                 ' shows that the earlier reminder was removed.
                 Assert.Equal({CarA & "~05510020270610oil change", "Oil Change", "20270610", 55100.0}, Reminders.Single)

                 ' "scheduled" counts from the reminder it replaces.
                 Sql("UPDATE AutoFileSTyp SET FromLast=@p0", "scheduled")
                 AddService("Oil Change", New Date(2027, 6, 1), "055000")
                 ' With "scheduled", the interval starts from the replaced reminder, not from this
                 ' record's 55000. That gives 55100 + 5000 = 60100, due three months after the
                 ' reminder's date.
                 Assert.Equal({CarA & "~06010020270910oil change", "Oil Change", "20270910", 60100.0}, Reminders.Single)

                 SelectRow(MyList.c1GridMain, 1, "45200")
                 MyList.mnuView.PerformClick()
                 MyViewer.MenuDelete.PerformClick()
                 ' Deleting the first record leaves two, listed highest reading first.
                 Assert.Equal({"55000", "50100"}, GridText(MyList.c1GridMain, 1))
                 Assert.Equal(2, Rows("SELECT * FROM AutoFileSDat").Count)

                 MyList.mnuAdd.PerformClick()
                 MyEditService.txtOdometer.Text = "056000"
                 ' A blank service name blocks saving even with a reading, so the record count
                 ' stays at 2.
                 Assert.Contains("The service and odometer fields cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading and a service quantity.",
                                 MessagesFrom(Sub() MyEditService.mnuSave.PerformClick()))
                 Assert.Equal(2, Rows("SELECT * FROM AutoFileSDat").Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReminderDatesInDaysAndWeeks()
        OnUi(Sub()
                 NewDatabase()
                 ' Three time-only types with intervals in days and weeks and no distance.
                 ServiceType("Wash", "0", 0, "10", "days", "actual")
                 ServiceType("Wax", "0", 0, "2", "weeks", "actual")
                 ServiceType("Brakes", "0", 0, "45", "days", "actual")
                 Start()
                 SelectVehicle("Alpha")
                 Main.btnService.PerformClick()
                 AddService("Wash", New Date(2026, 12, 15), "045200")
                 AddService("Wax", New Date(2026, 12, 15), "045200")
                 AddService("Brakes", New Date(2027, 1, 20), "045300")
                 ' Ten days after the 15th is the 25th, and two weeks is the 29th. For the third,
                 ' 45 days from 20 January runs 11 days to 31 January, 28 through February, then 6
                 ' into March.
                 Assert.Equal({"20261225", "20261229", "20270306"}, Rows("SELECT [Date] FROM AutoFileSRem ORDER BY [Date]").Select(Function(r) r(0)))
                 ' With distance repetition off, the due reading is stored as 0.
                 Assert.Equal({0.0, 0.0, 0.0}, Rows("SELECT Odometer FROM AutoFileSRem").Select(Function(r) r(0)))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReminderAddViewEditDelete()
        OnUi(Sub()
                 NewDatabase()
                 ServiceType("Oil Change", "1", 5000, "3", "months", "actual")
                 Start()
                 SelectVehicle("Alpha")
                 Main.btnReminders.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 ' The reminder form prefills the same partial odometer as the record forms.
                 Assert.Equal("045", MyEditReminder.txtOdometer.Text)
                 MyEditReminder.cboService.Text = "Oil Change"
                 MyEditReminder.dtDate.Value = New Date(2027, 2, 1)
                 MyEditReminder.txtOdometer.Text = "050000"
                 MyEditReminder.mnuSave.PerformClick()
                 ' A hand-entered reminder uses the dash key pattern, not the tilde one: 9999999.9
                 ' - 50000 = 9949999.9.
                 Assert.Equal({CarA & "-9949999.920270201oil change", "Oil Change", "20270201", 50000.0}, Reminders.Single)
                 Assert.Equal({"50000"}, GridText(MyList.c1GridMain, 1))

                 SelectRow(MyList.c1GridMain, 1, "50000")
                 MyList.mnuView.PerformClick()
                 Assert.Contains("Service: Oil Change", MyViewer.txtViewer.Text)
                 Assert.Contains("Due (Odometer): 050000 miles", MyViewer.txtViewer.Text)
                 ' A different date is set first, so the check after Edit proves the stored date
                 ' is reloaded.
                 MyEditReminder.dtDate.Value = New Date(2026, 1, 1)
                 MyViewer.MenuEdit.PerformClick()
                 Assert.Equal(New Date(2027, 2, 1), MyEditReminder.dtDate.Value.Date)
                 MyEditReminder.txtOdometer.Text = "051000"
                 MyEditReminder.mnuSave.PerformClick()
                 ' The new reading changes the key to 9999999.9 - 51000 = 9948999.9, while only
                 ' one row remains.
                 Assert.Equal({CarA & "-9948999.920270201oil change", "Oil Change", "20270201", 51000.0}, Reminders.Single)
                 Assert.Equal({"51000"}, GridText(MyList.c1GridMain, 1))

                 MyList.mnuView.PerformClick()
                 MyViewer.MenuDelete.PerformClick()
                 Assert.Empty(Reminders)

                 MyList.mnuAdd.PerformClick()
                 MyEditReminder.cboService.Text = ""
                 MyEditReminder.txtOdometer.Text = "052000"
                 ' A blank service blocks saving even when a reading is given, and no reminder is
                 ' stored.
                 Assert.Contains("The service and odometer fields cannot be blank." & vbCrLf & vbCrLf & "Please select a service and enter an odometer reading.",
                                 MessagesFrom(Sub() MyEditReminder.mnuSave.PerformClick()))
                 Assert.Empty(Reminders)
             End Sub)
    End Sub
End Class
