''' <summary>
''' End-to-end tests that drive the fuel, trip and memo screens by clicking their menus and filling
''' their controls on the UI thread, then check both the stored table rows and the grid text. Each
''' record test takes the same path: start the program, open a list, Add and save through the edit
''' form, select a grid row and open the viewer, Edit from the viewer and save, Delete from the
''' viewer, and last try to save a blank form. The list, edit and viewer forms are shared instances,
''' so each step sees what the step before left in them. One test calls the vehicle odometer update
''' directly.
''' </summary>
Public Class RecordTests
    ''' <summary>
    ''' Gives the box focus and lets the queued focus messages run before the text changes, so the
    ''' form treats this box as the one being typed in. The fuel form then derives cost per quantity
    ''' when cost is typed, but derives cost when cost per quantity is typed.
    ''' </summary>
    Private Sub TypeInto(ByVal box As TextBox, ByVal text As String)
        box.Focus()
        Application.DoEvents()
        box.Text = text
    End Sub

    <Fact>
    Public Sub FuelAddListViewEditDelete()
        OnUi(Sub()
                 StartProgram()
                 SelectVehicle("Alpha")
                 Main.btnFuel.PerformClick()
                 ' The chosen vehicle starts with no fuel records, so the first grid column is
                 ' empty.
                 Assert.Empty(GridText(MyList.c1GridMain, 0))

                 MyList.mnuAdd.PerformClick()
                 MyEditFuel.dtDate.Value = New Date(2026, 12, 1)
                 MyEditFuel.txtOdometer.Text = "45000"
                 MyEditFuel.txtTrip.Text = "250"
                 TypeInto(MyEditFuel.txtQty, "10")
                 TypeInto(MyEditFuel.txtCost, "30")
                 ' Cost per quantity is derived from the typed cost: 30 / 10 = 3, shown with three
                 ' decimals.
                 Assert.Equal("3.000", MyEditFuel.txtCostQty.Text)
                 MyEditFuel.mnuSave.PerformClick()

                 MyList.mnuAdd.PerformClick()
                 ' A new form prefills only a partial odometer, "045", for the user to complete.
                 Assert.Equal("045", MyEditFuel.txtOdometer.Text)
                 MyEditFuel.dtDate.Value = New Date(2026, 12, 8)
                 MyEditFuel.txtOdometer.Text = "045300"
                 ' Trip is the new reading less the last stored one: 45300 - 45000 = 300.
                 Assert.Equal("300", MyEditFuel.txtTrip.Text)
                 TypeInto(MyEditFuel.txtQty, "10")
                 TypeInto(MyEditFuel.txtCostQty, "3.5")
                 ' Here the price was typed, so the total is derived instead: 10 × 3.5 = 35.00.
                 Assert.Equal("35.00", MyEditFuel.txtCost.Text)
                 MyEditFuel.mnuSave.PerformClick()

                 Dim stored = Rows("SELECT [Key], Odometer, Trip, Qty, Cost, CostQty FROM AutoFileFuel ORDER BY [Key]")
                 ' The expected keys are the vehicle key, a dash, 9999999.9 minus the odometer,
                 ' then the date as yyyyMMdd. So 45300 gives 9954699.9, which sorts ahead of
                 ' 45000's 9954999.9, and ascending key order lists the highest reading first.
                 Assert.Equal({CarA & "-9954699.920261208", 45300.0, 300.0, 10.0, 35.0, 3.5}, stored(0))
                 Assert.Equal({CarA & "-9954999.920261201", 45000.0, 250.0, 10.0, 30.0, 3.0}, stored(1))
                 Assert.Equal({"45300", "45000"}, GridText(MyList.c1GridMain, 1))
                 ' Column 2 holds economy, trip over quantity: 300 / 10 = 30.0 and 250 / 10 =
                 ' 25.0. Column 3 holds the quantity.
                 Assert.Equal({"30.0", "25.0"}, GridText(MyList.c1GridMain, 2))
                 Assert.Equal({"10.0", "10.0"}, GridText(MyList.c1GridMain, 3))

                 SelectRow(MyList.c1GridMain, 1, "45300")
                 MyList.mnuView.PerformClick()
                 Assert.True(MyViewer.Visible)
                 Assert.Contains("Odometer: 045300 miles", MyViewer.txtViewer.Text)
                 Assert.Contains("Trip: 300.0 miles", MyViewer.txtViewer.Text)
                 Assert.Contains("Cost: $35.00", MyViewer.txtViewer.Text)
                 ' The viewer spells out units, pads the odometer to six digits and gives economy
                 ' in miles per US gallon.
                 Assert.Contains("Economy: 30.0 miles/US gal", MyViewer.txtViewer.Text)

                 ' The edit form is blanked first, so the check after Edit proves that Edit
                 ' reloads the stored record rather than keeping old text.
                 MyEditFuel.txtOdometer.Text = ""
                 MyViewer.MenuEdit.PerformClick()
                 Assert.Equal("045300", MyEditFuel.txtOdometer.Text)
                 MyEditFuel.txtOdometer.Text = "045320"
                 Assert.Equal("320", MyEditFuel.txtTrip.Text)
                 MyEditFuel.mnuSave.PerformClick()
                 ' The new reading changes both the key (9999999.9 - 45320 = 9954679.9) and the
                 ' trip (45320 - 45000 = 320). The count staying at 2 shows the old row was
                 ' replaced, not kept beside the new one.
                 Assert.Equal({CarA & "-9954679.920261208", 45320.0, 320.0}, Rows("SELECT [Key], Odometer, Trip FROM AutoFileFuel ORDER BY [Key]")(0))
                 Assert.Equal(2, Rows("SELECT * FROM AutoFileFuel").Count)
                 Assert.Equal({"45320", "45000"}, GridText(MyList.c1GridMain, 1))

                 SelectRow(MyList.c1GridMain, 1, "45000")
                 MyList.mnuView.PerformClick()
                 MyViewer.MenuDelete.PerformClick()
                 Assert.Equal({"45320"}, GridText(MyList.c1GridMain, 1))
                 ' Deleting from the viewer removes the row from both the grid and the table.
                 Assert.Equal({CarA & "-9954679.920261208"}, Rows("SELECT [Key] FROM AutoFileFuel").Select(Function(r) r(0)))

                 MyList.mnuAdd.PerformClick()
                 MyEditFuel.txtOdometer.Text = "046000"
                 MyEditFuel.txtQty.Text = ""
                 ' Saving with a blank quantity shows this message and stores nothing, so one row
                 ' remains.
                 Assert.Contains("The odometer and fuel quantity fields cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading and a fuel quantity.",
                                 MessagesFrom(Sub() MyEditFuel.mnuSave.PerformClick()))
                 Assert.Single(Rows("SELECT * FROM AutoFileFuel"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TripAddNextStartViewEditDelete()
        OnUi(Sub()
                 StartProgram()
                 SelectVehicle("Alpha")
                 Main.btnTrips.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 MyEditTrip.dtStartDate.Value = New Date(2026, 12, 1)
                 MyEditTrip.dtEndDate.Value = New Date(2026, 12, 1)
                 MyEditTrip.dtStartTime.Value = New Date(2026, 12, 1, 8, 0, 0)
                 MyEditTrip.dtEndTime.Value = New Date(2026, 12, 1, 10, 15, 0)
                 ' Duration is end time less start time, 08:00 to 10:15, kept as hh:mm.
                 Assert.Equal("02:15", MyEditTrip.txtDuration.Text)
                 TypeInto(MyEditTrip.txtStartOdo, "45000")
                 TypeInto(MyEditTrip.txtEndOdo, "45120")
                 ' Distance is end reading less start reading: 45120 - 45000 = 120.0.
                 Assert.Equal("120.0", MyEditTrip.txtDistance.Text)
                 MyEditTrip.mnuSave.PerformClick()
                 ' The trip key follows the fuel pattern with the start time appended: 9999999.9 -
                 ' 45000 = 9954999.9. The date is stored as yyyyMMdd text, while the odometer
                 ' readings are numbers.
                 Assert.Equal({CarA & "-9954999.92026120108:00", "20261201", "08:00", "10:15", "02:15", 45000.0, 45120.0, 120.0},
                              Rows("SELECT [Key], StartDate, StartTime, EndTime, Duration, StartOdometer, EndOdometer, Distance FROM AutoFileTrip").Single)
                 Assert.Equal({"45000"}, GridText(MyList.c1GridMain, 1))

                 MyList.mnuAdd.PerformClick()
                 ' The next trip starts from the last end reading, and its end reading is
                 ' prefilled only partly.
                 Assert.Equal("045120", MyEditTrip.txtStartOdo.Text)
                 Assert.Equal("045", MyEditTrip.txtEndOdo.Text)
                 MyEditTrip.mnuCancel.PerformClick()

                 SelectRow(MyList.c1GridMain, 1, "45000")
                 MyList.mnuView.PerformClick()
                 Assert.Contains("Duration: 02:15", MyViewer.txtViewer.Text)
                 Assert.Contains("Distance: 120.0 miles", MyViewer.txtViewer.Text)
                 ' Blanked so that the check after Edit proves the stored end reading is reloaded.
                 MyEditTrip.txtEndOdo.Text = ""
                 MyViewer.MenuEdit.PerformClick()
                 Assert.Equal("045120", MyEditTrip.txtEndOdo.Text)
                 ' Typed with focus so the distance is recomputed: 45150 - 45000 = 150.0.
                 TypeInto(MyEditTrip.txtEndOdo, "045150")
                 Assert.Equal("150.0", MyEditTrip.txtDistance.Text)
                 MyEditTrip.mnuSave.PerformClick()
                 Assert.Equal({45150.0, 150.0}, Rows("SELECT EndOdometer, Distance FROM AutoFileTrip").Single)
                 Assert.Equal({"150.0"}, GridText(MyList.c1GridMain, 2))

                 ' View is clicked without a new SelectRow; the edited trip is the only row.
                 MyList.mnuView.PerformClick()
                 MyViewer.MenuDelete.PerformClick()
                 Assert.Empty(Rows("SELECT * FROM AutoFileTrip"))
                 Assert.Empty(GridText(MyList.c1GridMain, 1))

                 MyList.mnuAdd.PerformClick()
                 MyEditTrip.txtStartOdo.Text = ""
                 ' A blank start reading on a new trip is refused with this message, and nothing
                 ' is saved.
                 Assert.Contains("The odometer field cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading.",
                                 MessagesFrom(Sub() MyEditTrip.mnuSave.PerformClick()))
                 Assert.Empty(Rows("SELECT * FROM AutoFileTrip"))
             End Sub)
    End Sub

    <Fact>
    Public Sub VehicleOdometerIsRaisedByAHigherReadingOnly()
        OnUi(Sub()
                 StartProgram()
                 ' update_veh_odo only raises the reading. Alpha goes up to 46000, while Bravo
                 ' keeps its 12000 because 11000 is lower. The results are read in name order,
                 ' Alpha then Bravo.
                 update_veh_odo("Alpha", "46000")
                 update_veh_odo("Bravo", "11000")
                 Assert.Equal({46000.0, 12000.0}, Rows("SELECT Odometer FROM AutoFileVeh ORDER BY Name").Select(Function(r) r(0)))
             End Sub)
    End Sub

    <Fact>
    Public Sub MemoAddViewRenameDelete()
        OnUi(Sub()
                 StartProgram()
                 Main.btnMemo.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 MyEditMemo.txtTitle.Text = "Tires"
                 MyEditMemo.txtMemo.Text = "Rotate every 6000"
                 MyEditMemo.mnuSave.PerformClick()
                 Assert.Equal({"Tires", "Rotate every 6000"}, Rows("SELECT Title, Notes FROM AutoFileMemo").Single)
                 ' The memo grid shows the title in column 0.
                 Assert.Equal({"Tires"}, GridText(MyList.c1GridMain, 0))

                 SelectRow(MyList.c1GridMain, 0, "Tires")
                 MyList.mnuView.PerformClick()
                 Assert.Contains("Title: Tires", MyViewer.txtViewer.Text)
                 Assert.Contains("Notes: Rotate every 6000", MyViewer.txtViewer.Text)
                 ' Cleared first so that the check after Edit shows the stored notes are reloaded.
                 MyEditMemo.txtMemo.Text = ""
                 MyViewer.MenuEdit.PerformClick()
                 Assert.Equal("Rotate every 6000", MyEditMemo.txtMemo.Text)
                 MyEditMemo.txtTitle.Text = "Tyres"
                 MyEditMemo.mnuSave.PerformClick()
                 ' After the rename there is still a single row, so the edit replaced the record
                 ' rather than adding one.
                 Assert.Equal({"Tyres", "Rotate every 6000"}, Rows("SELECT Title, Notes FROM AutoFileMemo").Single)
                 Assert.Equal({"Tyres"}, GridText(MyList.c1GridMain, 0))

                 SelectRow(MyList.c1GridMain, 0, "Tyres")
                 MyList.mnuView.PerformClick()
                 MyViewer.MenuDelete.PerformClick()
                 Assert.Empty(Rows("SELECT * FROM AutoFileMemo"))

                 MyList.mnuAdd.PerformClick()
                 ' A new memo with an empty title is refused, and the table stays empty.
                 Assert.Contains("The title field cannot be blank." & vbCrLf & vbCrLf & "Please enter a title.",
                                 MessagesFrom(Sub() MyEditMemo.mnuSave.PerformClick()))
                 Assert.Empty(Rows("SELECT * FROM AutoFileMemo"))
             End Sub)
    End Sub
End Class
