' Main window of the program: it shows a splash screen while starting up, then sends each menu and
' button click to a shared loader. The constructor creates the splash, runs remove_winmob_v4_files
' and disables the form before the designer code builds the controls. Load then runs
' load_main_form, closes the splash and enables the form. This split means the splash stays up
' through both the constructor and the load step. Several menu items and buttons call the same
' loaders, passing key strings to choose the list.
Imports System.Data.SqlServerCe

Public Class MainForm

    ''' <summary>
    ''' Created in the constructor and closed in MainForm_Load, so it holds the splash across both
    ''' steps.
    ''' </summary>
    Private Splash As Splash

    Public Shared Sub Main()
        ' Using the My.Forms default instance makes the constructor run when Run first touches it,
        ' and closing that form ends the message loop.
        System.Windows.Forms.Application.Run(My.Forms.MainForm)
    End Sub

    Public Sub New()

        'Display Splash Screen
        Splash = New Splash
        ' An owned form stays above its owner and is closed with it, so the splash cannot end up
        ' behind the main window.
        Splash.Owner = Me ' set the splash forms owner here
        Splash.Show()

        'Delete the old XXX_v4.sdf files
        remove_winmob_v4_files()

        ' Handles pending window messages so the splash gets drawn before the slower work that
        ' follows.
        System.Windows.Forms.Application.DoEvents()

        ' Stops user input until MainForm_Load has finished and enables the form again.
        Me.Enabled = False

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        load_main_form()
        ' A start that found no database has asked the program to exit, which disposed the form.
        If Me.IsDisposed Then Exit Sub

        ' This is reached only when load_main_form left the form alive, so the splash stays open
        ' until loading has succeeded.
        Splash.Close()

        Me.Enabled = True
        Me.Visible = True

    End Sub

    'Clean up and quit
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closes all forms and ends the message loop started in Main.
        Application.Exit()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        MyAbout.Show()
    End Sub

    Private Sub mnuFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFuel.Click
        load_fuel_list()
    End Sub

    Private Sub mnuTrips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTrips.Click
        load_trips_list()
    End Sub

    Private Sub mnuMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMemo.Click
        load_memo_list()
    End Sub

    Private Sub mnuService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuService.Click
        ' Service records and reminders share one loader and differ only by this key string, as
        ' the buttons below do too.
        load_service_list("AutoFileSDat")
    End Sub

    Private Sub mnuReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReminders.Click
        load_service_list("AutoFileSRem")
    End Sub

    Private Sub btnFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuel.Click
        load_fuel_list()
    End Sub

    Private Sub btnTrips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrips.Click
        load_trips_list()
    End Sub

    Private Sub btnService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnService.Click
        load_service_list("AutoFileSDat")
    End Sub

    Private Sub btnReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReminders.Click
        load_service_list("AutoFileSRem")
    End Sub

    Private Sub mnuMasterOil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterOil.Click
        ' Every master-list item passes a lowercase key, and it must match a key that
        ' show_master_list handles.
        show_master_list("oil")
    End Sub

    Private Sub mnuMasterFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterFuel.Click
        show_master_list("fuel")
    End Sub

    Private Sub mnuMasterVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterVendor.Click
        show_master_list("vendor")
    End Sub

    Private Sub mnuMasterPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterPayment.Click
        show_master_list("payment")
    End Sub

    Private Sub mnuMasterCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterCategory.Click
        show_master_list("category")
    End Sub

    Private Sub mnuMasterFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterFor.Click
        show_master_list("for")
    End Sub

    Private Sub mnuMasterDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterDestination.Click
        show_master_list("destination")
    End Sub

    Private Sub mnuMasterWhy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterWhy.Click
        show_master_list("why")
    End Sub

    Private Sub mnuMasterService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterService.Click
        show_master_list("service")
    End Sub

    Private Sub mnuMasterVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterVehicle.Click
        show_master_list("vehicle")
    End Sub

    Private Sub btnMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemo.Click
        load_memo_list()
    End Sub
End Class
