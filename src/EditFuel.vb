''' <summary>
''' Form for entering or editing one fuel record, reused through a single shared instance returned
''' by Instance. While the user types, handlers fill derived fields: trip from the odometer, economy
''' from quantity and trip, and total cost and per-unit cost from each other. sLastChanged is shared
''' by those cost handlers so that a value one of them writes does not trigger the opposite
''' calculation. On save, mnuSave_Click converts entries to stored units, builds the record key, and
''' writes the record with save_fuel. It then hides the viewer, updates or reloads the list grid,
''' and hides itself.
''' </summary>
Public Class EditFuel

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Creates the shared m_EditFuel only on the first call and returns that same form afterwards,
    ''' scrolled back to the top each time; the wait cursor covers construction.
    ''' </summary>
    Public Shared Function Instance() As EditFuel
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If m_EditFuel Is Nothing Then
            m_EditFuel = New EditFuel
        End If
        m_EditFuel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Instance = m_EditFuel
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Holds "cost" or "costqty" while a handler is filling that field, or "" when none is. For
    ''' example, typing a per-unit price sets it to "cost" and writes txtCost; txtCost_TextChanged
    ''' then sees "cost" and leaves txtCostQty alone. Leaving txtQty, txtCostQty or txtCost resets
    ''' it to "".
    ''' </summary>
    Dim sLastChanged As String = ""

    Private Sub combo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim ctlFocus As System.Windows.Forms.ComboBox
        ctlFocus = CType(sender, System.Windows.Forms.ComboBox)
        ' Only while the list is closed: Down is swallowed, and Up moves focus to the odometer
        ' box.
        If is_combo_dropped(ctlFocus) = False Then
            If e.KeyCode = System.Windows.Forms.Keys.Down Then
                e.Handled = True
            ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
                Me.txtOdometer.Focus()
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub FuelForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On platforms other than Smartphone, the combos become editable so a value not in the
        ' list can be typed.
        If global_platform <> "Smartphone" Then
            cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
            cboFor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
            cboGrade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
            cboPmtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
            cboVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        End If
        Me.lblTrip.Text = "Trip: (" & units_distance_short & ")"
        Me.lblQty.Text = "Qty: (" & units_volume_short & ")"
        Me.lblCost.Text = "Cost: (" & currency_symbol & ")"
    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim sKey As String = ""
        Dim sSTATUS As Short
        Dim sUpdateKey As String
        Dim fields() As String
        Dim sVehicle As String


        If Me.txtOdometer.Text = "" Or Me.txtQty.Text = "" Then
            MsgBox("The odometer and fuel quantity fields cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading and a fuel quantity.")
            Me.txtOdometer.Focus()
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        sSTATUS = txtSTATUS.Text
        sUpdateKey = txtKey.Text
        ' Gives indices 0 to 16, of which only 2 to 15 are filled and passed on.
        ReDim fields(16)

        If IsDBNull(Me.dtDate.Value) Then
            fields(2) = ""
        Else
            ' Stores the date as an eight-digit, zero-padded year-month-day string, which also
            ' forms the tail of the record key.
            fields(2) = Format(Me.dtDate.Value.Year, "0000") & Format(Me.dtDate.Value.Month, "00") & Format(Me.dtDate.Value.Day, "00")
        End If
        fields(3) = Me.txtOdometer.Text
        fields(4) = Me.txtTrip.Text
        fields(5) = Me.txtFillup.Text
        fields(6) = Me.txtQty.Text
        fields(7) = Me.txtCost.Text
        fields(8) = Me.txtCostQty.Text
        fields(9) = Me.txtComputer.Text
        fields(10) = Me.cboGrade.Text
        fields(11) = Me.cboVendor.Text
        fields(12) = Me.cboPmtType.Text
        fields(13) = Me.cboCategory.Text
        fields(14) = Me.cboFor.Text
        fields(15) = Me.txtNotes.Text


        ' Distances are stored in miles, so kilometre entries are divided by m2km before saving.
        If units_distance = "km" Then
            If fields(3) <> "" Then fields(3) = CStr(CDbl(fields(3)) / m2km)
            If fields(4) <> "" Then fields(4) = CStr(CDbl(fields(4)) / m2km)
        End If

        ' Volumes are stored in US gallons; UK gallons and litres are divided by their factors,
        ' and US gallons pass through unchanged.
        If units_volume = "UK gal" Then
            If fields(6) <> "" Then fields(6) = CStr(CDbl(fields(6)) / usg2ukg)
        ElseIf units_volume = "Liters" Then
            If fields(6) <> "" Then fields(6) = CStr(CDbl(fields(6)) / usg2l)
        End If

        ' lstKeys is indexed in parallel with cboVehicles, so the selected vehicle's key sits at
        ' the same index.
        sVehicle = MainForm.lstKeys.Items.Item(MainForm.cboVehicles.SelectedIndex).ToString
        ' Built before the comma replacement below, so the odometer is still parsed as the user
        ' entered it; blank input was already rejected above.
        sKey = sVehicle & "-" & invOdo(CSng(fields(3))) & fields(2)
        ' When an edit changes the odometer or date, the key changes, so the old record is deleted
        ' and the entry is saved as a new one.
        If Not modeFlag = "Add" And Not sKey = sUpdateKey Then
            delete_record(sUpdateKey, "AutoFileFuel")
            modeFlag = "Add"
        End If
        ' Decimal commas, from user input or from CStr after unit conversion, become points for
        ' storage.
        fields(3) = Replace(fields(3), ",", ".")
        fields(4) = Replace(fields(4), ",", ".")
        fields(6) = Replace(fields(6), ",", ".")
        fields(7) = Replace(fields(7), ",", ".")
        fields(8) = Replace(fields(8), ",", ".")

        If modeFlag = "Add" Then
            sUpdateKey = sKey
            ' A new record is always saved with status 8.
            sSTATUS = 8
            Call save_fuel("add", sSTATUS, sUpdateKey, fields(2), fields(3), fields(4), fields(5), fields(6), fields(7), fields(8), fields(9), fields(10), fields(11), fields(12), fields(13), fields(14), fields(15))
        Else
            ' An update keeps status 8 or 2 and sets every other status to 4.
            If Not (sSTATUS = 8) And Not (sSTATUS = 2) Then sSTATUS = 4
            Call save_fuel("update", sSTATUS, sUpdateKey, fields(2), fields(3), fields(4), fields(5), fields(6), fields(7), fields(8), fields(9), fields(10), fields(11), fields(12), fields(13), fields(14), fields(15))
        End If
        MyViewer.Hide()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' An edit updates the current grid row in place, with column 3 showing the stored
        ' quantity (US gallons, point decimal) in the chosen volume unit, as the list does. An add
        ' reloads the whole list.
        If modeFlag = "Edit" Then
            MyList.c1GridMain.Item(MyList.c1GridMain.Row, 2) = Me.txtEcon.Text
            MyList.c1GridMain.Item(MyList.c1GridMain.Row, 3) = Format(format_volume(Val(fields(6))), "0.0")
        Else
            load_fuel_list()
        End If

        Me.Hide()
    End Sub

    Private Sub txtOdometer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdometer.TextChanged
        Dim tripMiles As Double
        ' tripMiles stays 0 when the odometer box is blank or not positive, so the trip field is
        ' left as it is.
        If Me.txtOdometer.Text <> "" AndAlso Val(Me.txtOdometer.Text) > 0 Then
            tripMiles = Val(Me.txtOdometer.Text) - last_odometer
        End If

        ' Fills the trip only when there is an earlier reading. For example, with last_odometer
        ' 12000, typing 12350 sets the trip to "350", and txtTrip_TextChanged then recomputes
        ' economy too.
        If tripMiles > 0 And last_odometer > 0 Then
            Me.txtTrip.Text = Format(tripMiles, "0")
        End If

        If Me.txtQty.Text <> "" And Me.txtTrip.Text <> "" Then
            Me.txtEcon.Text = calc_econ(Val(Me.txtQty.Text), Val(Me.txtTrip.Text))
        End If

    End Sub

    Private Sub chkFillup_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFillup.CheckStateChanged
        ' The fill-up flag is saved as the text "1" or "0" in field 5.
        If Not chkFillup.Checked Then
            Me.txtFillup.Text = "0"
        Else
            Me.txtFillup.Text = "1"
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.Hide()
    End Sub

    Private Sub txtTrip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrip.TextChanged
        If Me.txtQty.Text <> "" And Me.txtTrip.Text <> "" Then
            Me.txtEcon.Text = calc_econ(Val(Me.txtQty.Text), Val(Me.txtTrip.Text))
        End If
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        sLastChanged = ""
    End Sub
    Private Sub txtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged
        'record the last parameter edited, used to calculate the values below
        If Me.txtQty.Text <> "" And Me.txtTrip.Text <> "" Then
            Me.txtEcon.Text = calc_econ(Val(Me.txtQty.Text), Val(Me.txtTrip.Text))
        End If
        If Me.txtQty.Text <> "" And Me.txtCostQty.Text <> "" Then
            ' A quantity change recomputes the total cost from the per-unit price, unless the
            ' total itself is being edited ("costqty").
            If sLastChanged = "" Or sLastChanged = "cost" Then
                sLastChanged = "cost"

                Me.txtCost.Text = calc_cost(CSng(Val(Me.txtQty.Text)), CSng(Val(Me.txtCostQty.Text)))
            End If
        End If
    End Sub
    Private Sub txtCostQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCostQty.LostFocus
        sLastChanged = ""
    End Sub
    Private Sub txtCostQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCostQty.TextChanged
        If Me.txtQty.Text <> "" And Me.txtCostQty.Text <> "" Then
            If sLastChanged = "" Or sLastChanged = "cost" Then
                sLastChanged = "cost"
                Me.txtCost.Text = calc_cost(CSng(Val(Me.txtQty.Text)), CSng(Val(Me.txtCostQty.Text)))
            End If
        End If
    End Sub
    Private Sub txtCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        sLastChanged = ""
    End Sub
    Private Sub txtCost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.TextChanged
        If Me.txtQty.Text <> "" And Me.txtCost.Text <> "" Then
            ' Typing a total cost derives the per-unit price with calc_cost_qty. The "costqty"
            ' mark keeps the resulting per-unit change from rewriting the total.
            If sLastChanged = "" Or sLastChanged = "costqty" Then
                sLastChanged = "costqty"
                Me.txtCostQty.Text = calc_cost_qty(CSng(Val(Me.txtQty.Text)), CSng(Val(Me.txtCost.Text)))
            End If
        End If
    End Sub

End Class
