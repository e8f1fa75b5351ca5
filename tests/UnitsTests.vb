''' <summary>
''' Exercises unit conversion end to end by driving the real forms on the UI thread: each test sets
''' unit preferences, enters values through edit forms in the user's units, then checks both the
''' database and the displayed text. Together the tests show that distances, quantities and repeat
''' intervals are stored in miles and US gallons and are converted back to the chosen units for
''' grids, viewers and re-edits. One test switches the thread culture to German to cover comma
''' decimals, and the last calls calc_econ directly for each economy and volume unit combination.
''' </summary>
Public Class UnitsTests
    <Fact>
    Public Sub MetricFuelIsShownConvertedAndStoredInMilesAndGallons()
        OnUi(Sub()
                 NewDatabase()
                 Pref("units_distance", "km")
                 Pref("units_volume", "Liters")
                 Pref("units_economy", "L/100km")
                 Pref("currency_symbol", "€")
                 Start()
                 SelectVehicle("Alpha")
                 Main.btnFuel.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 MyEditFuel.dtDate.Value = New Date(2026, 12, 1)
                 ' 80467.2 km, 482.8032 km and 37.85411784 L are exactly 50000 miles, 300 miles
                 ' and 10 US gallons, so the stored values below can be checked to six places.
                 MyEditFuel.txtOdometer.Text = "80467.2"
                 MyEditFuel.txtTrip.Text = "482.8032"
                 MyEditFuel.txtQty.Text = "37.85411784"
                 MyEditFuel.txtCost.Text = "60"
                 MyEditFuel.mnuSave.PerformClick()

                 Dim stored = Rows("SELECT [Key], Odometer, Trip, Qty FROM AutoFileFuel").Single
                 ' The key is the vehicle, then 9949999.9 (which is 9999999.9 minus the 50000-mile
                 ' odometer), then the fill date as 20261201.
                 Assert.Equal(CarA & "-9949999.920261201", stored(0))
                 Assert.Equal(50000.0, CDbl(stored(1)), 6)
                 Assert.Equal(300.0, CDbl(stored(2)), 6)
                 Assert.Equal(10.0, CDbl(stored(3)), 6)
                 Assert.Equal({"80467"}, GridText(MyList.c1GridMain, 1))
                 ' Economy is 37.854 L over 482.8 km, times 100, which is 7.84 and shows as 7.8.
                 Assert.Equal({"7.8"}, GridText(MyList.c1GridMain, 2))
                 Assert.Equal({"37.9"}, GridText(MyList.c1GridMain, 3))

                 MyList.mnuView.PerformClick()
                 ' The viewer pads the odometer to six digits, shown in km rather than the stored
                 ' miles.
                 Assert.Contains("Odometer: 080467 km", MyViewer.txtViewer.Text)
                 Assert.Contains("Trip: 482.8 km", MyViewer.txtViewer.Text)
                 Assert.Contains("Qty: 37.85 Liters", MyViewer.txtViewer.Text)
                 Assert.Contains("Cost: €60.00", MyViewer.txtViewer.Text)
                 Assert.Contains("Economy: 7.8 L/100km", MyViewer.txtViewer.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub MetricServiceDistanceIsShownInKmAndKeptThroughAnEdit()
        OnUi(Sub()
                 NewDatabase()
                 Pref("units_distance", "km")
                 Start()
                 Main.mnuMasterService.PerformClick()
                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterService.txtMaster.Text = "Oil Change"
                 MyMasterService.txtDistance.Text = "4828.032"
                 MyMasterService.MenuSave.PerformClick()
                 ' 4828.032 km is stored as 3000 miles.
                 Assert.Equal(3000.0, CDbl(Rows("SELECT RepeatDist FROM AutoFileSTyp").Single()(0)), 6)

                 ' Clearing the box first proves that the edit form reloads the value from the
                 ' database, converting 3000 miles back to 4828.032 km.
                 MyMasterService.txtDistance.Text = ""
                 SelectRow(MyMasterList.c1GridMaster, 0, "Oil Change")
                 MyMasterList.MenuEdit.PerformClick()
                 Assert.Equal(4828.032, CDbl(MyMasterService.txtDistance.Text), 6)
                 MyMasterService.MenuSave.PerformClick()
                 ' Saving again unchanged must not convert twice; it still stores 3000 miles.
                 Assert.Equal(3000.0, CDbl(Rows("SELECT RepeatDist FROM AutoFileSTyp").Single()(0)), 6)
             End Sub)
    End Sub

    <Fact>
    Public Sub DecimalCommaEditsAndRemindersKeepTheirValues()
        OnUi(Sub()
                 Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                 ' de-DE uses a comma as the decimal separator, so parsing and formatting both
                 ' follow it. The previous culture is restored in Finally so later tests are not
                 ' affected.
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                 Try
                     NewDatabase()
                     Pref("units_distance", "km")
                     Pref("units_volume", "Liters")
                     ' The service type repeats every 5000 miles, with distance repeat on and time
                     ' repeat off.
                     Sql("INSERT INTO AutoFileSTyp (REC_ID,REC_STATUS,[Key],Service,RepeatDistOn,RepeatDist,RepeatTimeOn,RepeatTime,RepeatUnits,FromLast) VALUES (0,8,@p0,@p1,'1',5000,'0','','months','actual')", "oil change", "Oil Change")
                     Start()
                     SelectVehicle("Alpha")

                     ' A fill-up edited in place shows its quantity in liters.
                     Main.btnFuel.PerformClick()
                     MyList.mnuAdd.PerformClick()
                     MyEditFuel.txtOdometer.Text = "72420"
                     MyEditFuel.txtQty.Text = "40"
                     MyEditFuel.mnuSave.PerformClick()
                     MyList.mnuView.PerformClick()
                     MyViewer.MenuEdit.PerformClick()
                     MyEditFuel.txtNotes.Text = "Full"
                     MyEditFuel.mnuSave.PerformClick()
                     ' Editing the saved fill-up and saving it again keeps 40 L, not a value
                     ' converted twice.
                     Assert.Equal({"40,0"}, GridText(MyList.c1GridMain, 3))

                     ' So does a trip's distance in km.
                     Main.btnTrips.PerformClick()
                     MyList.mnuAdd.PerformClick()
                     MyEditTrip.txtStartOdo.Text = "72420"
                     MyEditTrip.mnuSave.PerformClick()
                     MyList.mnuView.PerformClick()
                     MyViewer.MenuEdit.PerformClick()
                     MyEditTrip.txtDistance.Text = "80,5"
                     MyEditTrip.mnuSave.PerformClick()
                     Assert.Equal({"80,5"}, GridText(MyList.c1GridMain, 2))

                     ' A service at 45000 km (27961.7 miles) is next due 5000 miles on.
                     Main.btnService.PerformClick()
                     MyList.mnuAdd.PerformClick()
                     MyEditService.cboService.Text = "Oil Change"
                     MyEditService.txtOdometer.Text = "45000"
                     MyEditService.mnuSave.PerformClick()
                     ' 45000 km is 27961.7 miles; adding the 5000-mile repeat gives a due odometer
                     ' of about 32961.7 miles.
                     Assert.InRange(CDbl(Rows("SELECT Odometer FROM AutoFileSRem").Single()(0)), 32961.6, 32961.8)
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = culture
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EconomyForEachEconomyAndVolumeUnit()
        OnUi(Sub()
                 StartProgram()
                 ' Each case gives the economy unit, distance unit, volume unit, quantity,
                 ' distance and expected text. For example, 10 UK gal is 45.46 L and 300 miles is
                 ' 482.8 km, which gives 9.4 L/100km.
                 Dim cases = {({"L/100km", "miles", "UK gal", "10", "300", "9.4"}),
                              ({"km/L", "miles", "US gal", "10", "300", "12.8"}),
                              ({"miles/US gal", "km", "Liters", "40", "500", "29.4"}),
                              ({"miles/UK gal", "miles", "US gal", "10", "300", "36.0"}),
                              ({"miles/UK gal", "km", "Liters", "40", "500", "35.3"}),
                              ({"mpg", "miles", "US gal", "10", "300", "-"}),
                              ({"miles/US gal", "miles", "US gal", "0", "300", "-"})}
                 For Each c In cases
                     units_economy = c(0)
                     units_distance = c(1)
                     units_volume = c(2)
                     ' calc_econ reads its quantity and distance in the current units: 40 L over
                     ' 500 km is 10.57 US gal over 310.7 miles, or 29.4. An unrecognized unit such
                     ' as "mpg", or a zero quantity, yields "-".
                     Assert.Equal(c(5), calc_econ(CDbl(c(3)), CDbl(c(4))))
                 Next
             End Sub)
    End Sub
End Class
