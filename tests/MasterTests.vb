''' <summary>
''' Drive the vehicle and master-list screens through their menu items and text boxes as a user
''' would, then check the results in two ways: direct SQLite queries on the database, and the grids
''' and combos that the forms refill. Each test runs inside OnUi on a freshly seeded database. The
''' default form instances (MyMasterList, MyMasterEdit, MyMasterVehicle, MyMasterService) are reused
''' from step to step, so the steps of a test must run in order and later ones depend on the records
''' and the selection left by earlier ones. A refused save is checked by the message text that
''' MessagesFrom captures and by the editing form still being visible.
''' </summary>
Public Class MasterTests
    <Fact>
    Public Sub VehicleAddEditDeleteAndBlankName()
        OnUi(Sub()
                 StartProgram()
                 Main.mnuMasterVehicle.PerformClick()
                 ' Column 0 of the master grid holds vehicle names, and before any add it holds
                 ' only the two vehicles that NewDatabase seeded.
                 Assert.Equal({"Alpha", "Bravo"}, GridText(MyMasterList.c1GridMaster, 0))

                 MyMasterList.MenuAdd.PerformClick()
                 With MyMasterVehicle
                     .txtMaster.Text = "Charlie"
                     .txtYear.Text = "2009"
                     .txtMake.Text = "Ford"
                     .txtModel.Text = "Focus"
                     .txtOdometer.Text = "30000"
                     .txtVIN.Text = "VIN1"
                     .txtPlate.Text = "ABC 123"
                     .cboFuel.Text = "Regular"
                     .cboOil.Text = "5W-30"
                     .txtTires.Text = "Michelin"
                     .txtNotes.Text = "Blue"
                     .txtInsurance.Text = "Acme"
                     ' In Add mode MenuSave passes status 8 and the add action, then reloads the
                     ' main window's vehicles and the list before it hides the form.
                     .MenuSave.PerformClick()
                 End With
                 ' Single fails unless exactly one row has this name, so a doubled insert would be
                 ' caught here.
                 Dim saved = Rows("SELECT * FROM AutoFileVeh WHERE Name='Charlie'").Single
                 ' Skip(2) drops the first two columns, and the Where then drops index 1 of the
                 ' rest, which is the VehID. The twelve values left must equal the form fields in
                 ' table column order. Because Name sits at index 2 of the row, VehID is at index
                 ' 3, which the next line reads.
                 Assert.Equal({"Charlie", "2009", "Ford", "Focus", "30000", "VIN1", "ABC 123", "Regular", "5W-30", "Michelin", "Blue", "Acme"},
                              saved.Skip(2).Where(Function(v, i) i <> 1).Select(Function(v) v.ToString))
                 Dim vehID = saved(3).ToString
                 Assert.Contains("Charlie", Items(Main.cboVehicles))
                 ' The main window keeps names in cboVehicles and keys in lstKeys at matching
                 ' indexes, so the key found at Charlie's combo index must be the new VehID.
                 Assert.Equal(vehID, Main.lstKeys.Items(Main.cboVehicles.FindStringExact("Charlie")).ToString)

                 ' Blanking every field first proves that Edit refills them from the saved record,
                 ' rather than leaving behind the text typed for the add.
                 Dim fields As Control() = {MyMasterVehicle.txtMaster, MyMasterVehicle.txtYear, MyMasterVehicle.txtMake, MyMasterVehicle.txtModel,
                     MyMasterVehicle.txtOdometer, MyMasterVehicle.txtVIN, MyMasterVehicle.txtPlate, MyMasterVehicle.cboFuel, MyMasterVehicle.cboOil,
                     MyMasterVehicle.txtTires, MyMasterVehicle.txtNotes, MyMasterVehicle.txtInsurance}
                 For Each field In fields
                     field.Text = ""
                 Next
                 SelectRow(MyMasterList.c1GridMaster, 0, "Charlie")
                 MyMasterList.MenuEdit.PerformClick()
                 Assert.Equal({"Charlie", "2009", "Ford", "Focus", "30000", "VIN1", "ABC 123", "Regular", "5W-30", "Michelin", "Blue", "Acme"},
                              fields.Select(Function(f) f.Text))
                 MyMasterVehicle.txtMaster.Text = "Charlie 2"
                 MyMasterVehicle.txtModel.Text = "Fiesta"
                 MyMasterVehicle.MenuSave.PerformClick()
                 ' The update finds the record by the VehID kept from the add, so the rename lands
                 ' on the same row. The count of 3 on the following line shows that no new row was
                 ' made.
                 Dim edited = Rows("SELECT Name, Model FROM AutoFileVeh WHERE VehID=@p0", vehID).Single
                 Assert.Equal({"Charlie 2", "Fiesta"}, edited)
                 Assert.Equal(3, Rows("SELECT * FROM AutoFileVeh").Count)

                 SelectRow(MyMasterList.c1GridMaster, 0, "Charlie 2")
                 ' Delete acts on the row selected in the grid, which is why SelectRow runs first;
                 ' the grid then lists only the seeded pair again.
                 MyMasterList.MenuDelete.PerformClick()
                 Assert.Empty(Rows("SELECT * FROM AutoFileVeh WHERE VehID=@p0", vehID))
                 Assert.Equal({"Alpha", "Bravo"}, GridText(MyMasterList.c1GridMaster, 0))

                 MyMasterList.MenuAdd.PerformClick()
                 ' With a blank name, MenuSave shows the message and leaves by Exit Sub before it
                 ' saves or hides the form, so the form stays visible and the table still holds
                 ' two rows.
                 Dim shown = MessagesFrom(Sub() MyMasterVehicle.MenuSave.PerformClick())
                 Assert.Contains("The vehicle name cannot be blank.", shown)
                 Assert.True(MyMasterVehicle.Visible, "the refused vehicle form was closed")
                 Assert.Equal(2, Rows("SELECT * FROM AutoFileVeh").Count)
             End Sub)
    End Sub
End Class

''' <summary>
''' The oil list stands in for every simple list: it covers add, the stored key, duplicate and blank
''' refusals, rename, delete and combo refills. The loop at the end repeats the add for each other
''' simple list.
''' </summary>
Public Class MasterListTests
    <Fact>
    Public Sub SimpleListAddRenameDeleteAndRefusals()
        OnUi(Sub()
                 StartProgram()
                 Main.mnuMasterOil.PerformClick()
                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterEdit.txtMaster.Text = "5W-30"
                 MyMasterEdit.MenuSave.PerformClick()
                 ' The stored Key is the name lowercased, while MasterItem keeps it as typed:
                 ' 5W-30 gives the key 5w-30.
                 Assert.Equal({"5w-30", "5W-30"}, Rows("SELECT [Key], MasterItem FROM AutoFileOil").Single)
                 ' Saving refills the vehicle form's oil combo as well as the list grid.
                 Assert.Equal({"5W-30"}, Items(MyMasterVehicle.cboOil))
                 Assert.Equal({"5W-30"}, GridText(MyMasterList.c1GridMaster, 0))

                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterEdit.txtMaster.Text = "5w-30"
                 ' The duplicate check compares keys, so 5w-30 collides with 5W-30 despite the
                 ' different case. The refused form keeps the text that was typed into it.
                 Assert.Contains("This item is a duplicate. Please enter a unique item name.", MessagesFrom(Sub() MyMasterEdit.MenuSave.PerformClick()))
                 Assert.True(MyMasterEdit.Visible And MyMasterEdit.txtMaster.Text = "5w-30", "the refused entry was closed")
                 MyMasterList.MenuAdd.PerformClick()
                 ' MenuAdd empties the name box, so saving straight away tests the blank refusal.
                 Assert.Contains("The first field cannot be blank.", MessagesFrom(Sub() MyMasterEdit.MenuSave.PerformClick()))
                 Assert.True(MyMasterEdit.Visible, "the refused entry was closed")
                 MyMasterEdit.MenuCancel.PerformClick()
                 Assert.Single(Rows("SELECT * FROM AutoFileOil"))

                 SelectRow(MyMasterList.c1GridMaster, 0, "5W-30")
                 MyMasterList.MenuEdit.PerformClick()
                 Assert.Equal("5W-30", MyMasterEdit.txtMaster.Text)
                 ' Simple lists hide the phone box; the contact lists in the next test show it.
                 Assert.False(MyMasterEdit.txtPhone.Visible)
                 MyMasterEdit.txtMaster.Text = "10W-40"
                 MyMasterEdit.MenuSave.PerformClick()
                 ' A rename rewrites the key as well as the name, and the table still holds one
                 ' row.
                 Assert.Equal({"10w-40", "10W-40"}, Rows("SELECT [Key], MasterItem FROM AutoFileOil").Single)
                 Assert.Equal({"10W-40"}, Items(MyMasterVehicle.cboOil))

                 ' A rename onto a name already listed is refused as a duplicate too.
                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterEdit.txtMaster.Text = "5W-30"
                 MyMasterEdit.MenuSave.PerformClick()
                 SelectRow(MyMasterList.c1GridMaster, 0, "10W-40")
                 MyMasterList.MenuEdit.PerformClick()
                 MyMasterEdit.txtMaster.Text = "5w-30"
                 Assert.Contains("This item is a duplicate. Please enter a unique item name.", MessagesFrom(Sub() MyMasterEdit.MenuSave.PerformClick()))
                 ' ORDER BY the key sorts as text: 10w-40 comes before 5w-30 because 1 sorts
                 ' before 5. Both names are unchanged after the refused rename.
                 Assert.Equal({"10W-40", "5W-30"}, Rows("SELECT MasterItem FROM AutoFileOil ORDER BY [Key]").Select(Function(r) r(0)))
                 MyMasterEdit.MenuCancel.PerformClick()

                 ' Each delete removes the grid's selected row, so the item is selected by its
                 ' text before every click.
                 For Each item In {"10W-40", "5W-30"}
                     SelectRow(MyMasterList.c1GridMaster, 0, item)
                     MyMasterList.MenuDelete.PerformClick()
                 Next
                 Assert.Empty(Rows("SELECT * FROM AutoFileOil"))
                 Assert.Empty(GridText(MyMasterList.c1GridMaster, 0))

                 ' Each other simple list saves to its own table and refills its own combos.
                 Dim lists As New List(Of Tuple(Of MenuItem, String, ComboBox()))
                 lists.Add(Tuple.Create(Main.mnuMasterFuel, "AutoFileFTyp", {MyEditFuel.cboGrade}))
                 lists.Add(Tuple.Create(Main.mnuMasterPayment, "AutoFilePmt", {MyEditFuel.cboPmtType, MyEditService.cboPmtType}))
                 lists.Add(Tuple.Create(Main.mnuMasterCategory, "AutoFileCat", {MyEditFuel.cboCategory, MyEditTrip.cboCategory, MyEditService.cboCategory}))
                 lists.Add(Tuple.Create(Main.mnuMasterWhy, "AutoFileWhy", {MyEditTrip.cboWhy}))
                 ' Every list reuses MyMasterList and MyMasterEdit, and each menu item points them
                 ' at its own table. The add must land in that table and refill every combo named
                 ' for it, each of which starts empty on the fresh database.
                 For Each l In lists
                     l.Item1.PerformClick()
                     MyMasterList.MenuAdd.PerformClick()
                     MyMasterEdit.txtMaster.Text = "New " & l.Item2
                     MyMasterEdit.MenuSave.PerformClick()
                     Assert.Single(Rows("SELECT * FROM " & l.Item2 & " WHERE MasterItem=@p0", "New " & l.Item2))
                     For Each combo In l.Item3
                         Assert.Equal({"New " & l.Item2}, Items(combo))
                     Next
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ContactListKeepsPhoneAddressAndNotes()
        OnUi(Sub()
                 StartProgram()
                 Dim lists As New List(Of Tuple(Of MenuItem, String, ComboBox()))
                 lists.Add(Tuple.Create(Main.mnuMasterVendor, "AutoFileVend", {MyEditFuel.cboVendor, MyEditService.cboVendor}))
                 lists.Add(Tuple.Create(Main.mnuMasterFor, "AutoFileFor", {MyEditFuel.cboFor, MyEditTrip.cboFor}))
                 lists.Add(Tuple.Create(Main.mnuMasterDestination, "AutoFileDest", {MyEditTrip.cboDest}))
                 For Each l In lists
                     l.Item1.PerformClick()
                     MyMasterList.MenuAdd.PerformClick()
                     ' These lists show the phone box that the oil list hid.
                     Assert.True(MyMasterEdit.txtPhone.Visible)
                     MyMasterEdit.txtMaster.Text = "Joe's " & l.Item2
                     MyMasterEdit.txtPhone.Text = "555-0100"
                     MyMasterEdit.txtAddress.Text = "1 Main St"
                     MyMasterEdit.txtNotes.Text = "Open late"
                     MyMasterEdit.MenuSave.PerformClick()
                     ' The key lowercases the name and drops the apostrophe while keeping the
                     ' space: Joe's AutoFileVend gives joes autofilevend. Phone, Address and Notes
                     ' are saved beside the name.
                     Assert.Equal({"joes " & l.Item2.ToLower, "Joe's " & l.Item2, "555-0100", "1 Main St", "Open late"}, Rows("SELECT [Key], MasterItem, Phone, Address, Notes FROM " & l.Item2).Single)
                     For Each combo In l.Item3
                         Assert.Equal({"Joe's " & l.Item2}, Items(combo))
                     Next

                     ' Blanking phone and address before Edit proves that both are read back from
                     ' the table and are not left over in the form.
                     MyMasterEdit.txtPhone.Text = ""
                     MyMasterEdit.txtAddress.Text = ""
                     SelectRow(MyMasterList.c1GridMaster, 0, "Joe's " & l.Item2)
                     MyMasterList.MenuEdit.PerformClick()
                     Assert.Equal({"Joe's " & l.Item2, "555-0100", "1 Main St", "Open late"},
                                  {MyMasterEdit.txtMaster.Text, MyMasterEdit.txtPhone.Text, MyMasterEdit.txtAddress.Text, MyMasterEdit.txtNotes.Text})
                     MyMasterEdit.txtPhone.Text = "555-0199"
                     MyMasterEdit.MenuSave.PerformClick()
                     ' Single shows that the edit updated the one row instead of adding another.
                     Assert.Equal("555-0199", Rows("SELECT Phone FROM " & l.Item2).Single()(0))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ServiceSavedWithScheduleAndReadBack()
        OnUi(Sub()
                 StartProgram()
                 Main.mnuMasterService.PerformClick()
                 MyMasterList.MenuAdd.PerformClick()
                 ' A new service starts with months as its unit, a repeat-time box of nonzero
                 ' width and no repeat-from choice.
                 Assert.Equal("months", MyMasterService.cboTime.Text)
                 Assert.True(MyMasterService.txtTime.Width > 0, "the repeat-time box has no width")
                 Assert.Equal("", MyMasterService.cboRepeatFrom.Text)
                 MyMasterService.txtMaster.Text = "Oil Change"
                 MyMasterService.txtDistance.Text = "5000"
                 MyMasterService.txtTime.Text = "3"
                 MyMasterService.cboRepeatFrom.Text = "actual"
                 MyMasterService.txtNotes.Text = "Synthetic"
                 MyMasterService.MenuSave.PerformClick()
                 ' After the first two columns the row must read, in order, the key, the name, 1,
                 ' 5000, 1, 3, months, actual and the notes. Assert.Equal compares the boxed
                 ' values, so the distance must come back as a Double while the two 1s and the 3
                 ' come back as strings.
                 Assert.Equal({"oil change", "Oil Change", "1", 5000.0, "1", "3", "months", "actual", "Synthetic"},
                              Rows("SELECT * FROM AutoFileSTyp").Single.Skip(2))
                 ' Both the service editor's and the reminder editor's service combos are
                 ' refilled.
                 Assert.Equal({"Oil Change"}, Items(MyEditService.cboService))
                 Assert.Equal({"Oil Change"}, Items(MyEditReminder.cboService))

                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterService.txtMaster.Text = "Oil Change"
                 ' Services have their own duplicate message, and their form cancels through
                 ' mnuCancel rather than MenuCancel.
                 Assert.Contains("This service is a duplicate. Please enter a unique service name.", MessagesFrom(Sub() MyMasterService.MenuSave.PerformClick()))
                 Assert.True(MyMasterService.Visible, "the refused service was closed")
                 MyMasterService.mnuCancel.PerformClick()
                 Assert.Single(Rows("SELECT * FROM AutoFileSTyp"))

                 SelectRow(MyMasterList.c1GridMaster, 0, "Oil Change")
                 MyMasterList.MenuEdit.PerformClick()
                 Assert.Equal({"Oil Change", "5000", "3", "months", "actual", "Synthetic"},
                              {MyMasterService.txtMaster.Text, MyMasterService.txtDistance.Text, MyMasterService.txtTime.Text,
                               MyMasterService.cboTime.Text, MyMasterService.cboRepeatFrom.Text, MyMasterService.txtNotes.Text})
                 ' The distance flag stored as 1 reads back as a checked box.
                 Assert.Equal(CheckState.Checked, MyMasterService.chkRepeatDist.CheckState)
                 MyMasterService.chkRepeatTime.CheckState = CheckState.Unchecked
                 MyMasterService.cboTime.Text = "weeks"
                 MyMasterService.MenuSave.PerformClick()
                 ' Unchecking the time repeat stores 0, while the unit change is still saved.
                 Assert.Equal({"0", "weeks"}, Rows("SELECT RepeatTimeOn, RepeatUnits FROM AutoFileSTyp").Single)

                 ' A rename onto a service already listed is refused as a duplicate too.
                 MyMasterList.MenuAdd.PerformClick()
                 MyMasterService.txtMaster.Text = "Wash"
                 MyMasterService.MenuSave.PerformClick()
                 SelectRow(MyMasterList.c1GridMaster, 0, "Wash")
                 MyMasterList.MenuEdit.PerformClick()
                 MyMasterService.txtMaster.Text = "Oil Change"
                 Assert.Contains("This service is a duplicate. Please enter a unique service name.", MessagesFrom(Sub() MyMasterService.MenuSave.PerformClick()))
                 ' Sorted by key, oil change comes before wash, and the refused rename has left
                 ' both names as they were.
                 Assert.Equal({"Oil Change", "Wash"}, Rows("SELECT Service FROM AutoFileSTyp ORDER BY [Key]").Select(Function(r) r(0)))
                 MyMasterService.mnuCancel.PerformClick()

                 For Each item In {"Oil Change", "Wash"}
                     SelectRow(MyMasterList.c1GridMaster, 0, item)
                     MyMasterList.MenuDelete.PerformClick()
                 Next
                 ' Deleting both selected rows empties the service table.
                 Assert.Empty(Rows("SELECT * FROM AutoFileSTyp"))
             End Sub)
    End Sub
End Class
