Imports Microsoft.Win32

Public Class StartTests
    <Fact>
    Public Sub StartSelectsLastVehicleFillsLookupsAndSetsTrial()
        OnUi(Sub()
                 NewDatabase()
                 ' One item goes into each lookup table, so each combo filled from a table should
                 ' hold exactly that one entry.
                 For Each t In {"AutoFileOil", "AutoFileFTyp", "AutoFilePmt", "AutoFileCat", "AutoFileWhy", "AutoFileVend", "AutoFileFor", "AutoFileDest"}
                     Sql("INSERT INTO " & t & " (REC_ID,REC_STATUS,[Key],MasterItem) VALUES (0,8,@p0,@p1)", "item " & t, "Item " & t)
                 Next
                 Sql("INSERT INTO AutoFileSTyp (REC_ID,REC_STATUS,[Key],Service) VALUES (0,8,@p0,@p1)", "oil change", "Oil Change")
                 ' The saved last vehicle should be the one selected at start.
                 Pref("last_vehicle", "Bravo")
                 Start()

                 Assert.True(Main.Visible And Main.Enabled)
                 Assert.Equal("Bravo", Main.cboVehicles.Text)
                 ' lstKeys holds each vehicle's key at the same index as that vehicle's name in
                 ' cboVehicles.
                 Assert.Equal(CarB, Main.lstKeys.Items(Main.cboVehicles.SelectedIndex).ToString)
                 Assert.Equal(CarA, Main.lstKeys.Items(Main.cboVehicles.FindStringExact("Alpha")).ToString)
                 ' Maps each lookup table to every combo that Start fills from it; one table can
                 ' feed several forms.
                 Dim combos As New Dictionary(Of String, ComboBox()) From {
                     {"AutoFileOil", {MyMasterVehicle.cboOil}},
                     {"AutoFileFTyp", {MyEditFuel.cboGrade}},
                     {"AutoFilePmt", {MyEditFuel.cboPmtType, MyEditService.cboPmtType}},
                     {"AutoFileCat", {MyEditFuel.cboCategory, MyEditTrip.cboCategory, MyEditService.cboCategory}},
                     {"AutoFileWhy", {MyEditTrip.cboWhy}},
                     {"AutoFileVend", {MyEditFuel.cboVendor, MyEditService.cboVendor}},
                     {"AutoFileFor", {MyEditFuel.cboFor, MyEditTrip.cboFor}},
                     {"AutoFileDest", {MyEditTrip.cboDest}}}
                 For Each pair In combos
                     For Each combo In pair.Value
                         Assert.Equal({"Item " & pair.Key}, combo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
                     Next
                 Next
                 ' The service combos are checked only for the inserted type, not against an exact
                 ' list.
                 Assert.Contains("Oil Change", MyEditService.cboService.Items.Cast(Of Object).Select(Function(o) o.ToString))
                 Assert.Contains("Oil Change", MyEditReminder.cboService.Items.Cast(Of Object).Select(Function(o) o.ToString))

                 ' The trial end is kept encoded in the registry as MM/dd/yyyy. A new start sets
                 ' it 14 to 15 days from today.
                 Dim stored = date_decode(Registry.GetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "Parameter1", "").ToString)
                 Dim days = (Date.ParseExact(stored, "MM/dd/yyyy", Nothing) - Today).TotalDays
                 Assert.InRange(days, 14, 15)
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingDatabaseShowsItsMessageAndExits()
        OnUi(Sub()
                 NewDatabase()
                 IO.File.Delete(DatabasePath)
                 Dim shown As List(Of String) = Nothing
                 ' MessagesFrom runs inside CloseReasonFrom, so the message shown before the
                 ' program exits is still collected.
                 Assert.Equal(CloseReason.ApplicationExitCall, CloseReasonFrom(Sub() shown = MessagesFrom(Sub() Start())))
                 Assert.Equal({"Device database not found at: " & ProgramFolder & "\AutoFilePlus.sdf"}, shown)
             End Sub)
    End Sub
End Class
