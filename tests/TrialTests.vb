Imports Microsoft.Win32

Public Class TrialTests
    Private Const AppKey As String = "HKEY_CURRENT_USER\Software\QuareNo\AutoFile"

    ' A run makes its Register screen anew as it starts, and the screen reads the trial as it is laid out.
    Private Sub NewRun(Optional ByVal trialEnd As String = Nothing)
        NewDatabase()
        ' Removes the whole key without failing when it is absent, so a run without trialEnd
        ' starts with no stored trial.
        Registry.CurrentUser.DeleteSubKeyTree("Software\QuareNo\AutoFile", False)
        If trialEnd IsNot Nothing Then Registry.SetValue(AppKey, "Parameter1", date_encode(trialEnd))
        ' expired and MyRegister carry over between runs, so both are reset here.
        expired = False
        MyRegister = New Register()
        ' keepTrial leaves the value written above in place, which lets a test start with a trial
        ' that is already over.
        Start(keepTrial:=True)
    End Sub

    <Fact>
    Public Sub RegisterScreenOnFirstAddSkipAndWrongCode()
        OnUi(Sub()
                 NewRun()
                 ' No trial was stored, so this reads the end date that the run itself wrote.
                 Dim ends = Date.ParseExact(date_decode(Registry.GetValue(AppKey, "Parameter1", "").ToString), "MM/dd/yyyy", Nothing)
                 Main.btnFuel.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 Assert.True(MyRegister.Visible)
                 Assert.Equal(OwnerName, MyRegister.lblUser.Text)
                 ' The screen gives the trial end as the month name and day.
                 Assert.Contains("This trial expires on " & Format(ends, "MMMM d") & ".", MyRegister.lblInfo.Text)
                 Assert.True(MyRegister.MenuSkip.Enabled)
                 MyRegister.MenuSkip.PerformClick()
                 Assert.False(MyRegister.Visible)

                 ' Once a run: the next Add New goes straight to the entry form.
                 MyEditFuel.mnuCancel.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 Assert.False(MyRegister.Visible)

                 ' A new Register followed by Start stands for a fresh run, so the screen appears
                 ' again on the first Add.
                 MyRegister = New Register()
                 Start(keepTrial:=True)
                 Main.btnFuel.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 Assert.True(MyRegister.Visible)
                 MyRegister.txtCode.Text = "1"
                 Dim shown = MessagesFrom(Sub() MyRegister.MenuRegister.PerformClick())
                 Assert.Contains(shown, Function(m) m.StartsWith("The Owner Name and Registration Code did not match."))
                 ' A wrong code leaves the program unregistered, stores no registration row and
                 ' keeps the trial end as it was.
                 Assert.False(registered)
                 Assert.Empty(Rows("SELECT * FROM AutoFileReg"))
                 Assert.Equal(ends, Date.ParseExact(date_decode(Registry.GetValue(AppKey, "Parameter1", "").ToString), "MM/dd/yyyy", Nothing))
             End Sub)
    End Sub

    <Fact>
    Public Sub AfterTheTrialSkipIsOff()
        OnUi(Sub()
                 ' A trial end two months back marks the run expired as soon as it starts.
                 NewRun(Format(Now.AddMonths(-2), "MM/dd/yyyy"))
                 Assert.True(expired)
                 Main.btnFuel.PerformClick()
                 MyList.mnuAdd.PerformClick()
                 Assert.True(MyRegister.Visible)
                 ' Once the trial has expired Skip is disabled, so the screen cannot be passed
                 ' without a code.
                 Assert.False(MyRegister.MenuSkip.Enabled)

                 ' A refused code ends the program.
                 MyRegister.txtCode.Text = "1"
                 Dim shown As List(Of String) = Nothing
                 Assert.Equal(CloseReason.ApplicationExitCall, CloseReasonFrom(Sub() shown = MessagesFrom(Sub() MyRegister.MenuRegister.PerformClick())))
                 Assert.Contains(shown, Function(m) m.StartsWith("The Owner Name and Registration Code did not match."))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsOwnerAndUnregisteredAndExitEndsTheProgram()
        OnUi(Sub()
                 StartProgram()
                 Main.mnuAbout.PerformClick()
                 Assert.True(MyAbout.Visible)
                 Assert.Contains("Version 5.0.7", MyAbout.lblInfo.Text)
                 ' The About text names the owner and marks the copy as unregistered.
                 Assert.Contains("User: " & OwnerName, MyAbout.lblInfo.Text)
                 Assert.Contains("UNREGISTERED", MyAbout.lblInfo.Text)
                 MyAbout.MenuBack.PerformClick()
                 Assert.False(MyAbout.Visible)

                 ' Exit ends the program through Application.Exit, which CloseReasonFrom reports.
                 Assert.Equal(CloseReason.ApplicationExitCall, CloseReasonFrom(Sub() Main.mnuExit.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub CaughtErrorIsShownAndLogged()
        OnUi(Sub()
                 StartProgram()
                 Dim log = IO.Path.Combine(ProgramFolder, "errorlog-wm.txt")
                 ' The old log is removed so that its presence afterwards proves this run wrote
                 ' it.
                 If IO.File.Exists(log) Then IO.File.Delete(log)
                 Main.btnFuel.PerformClick()
                 ' View is clicked without selecting a row, and the program shows the exception it
                 ' caught.
                 Dim shown = MessagesFrom(Sub() MyList.mnuView.PerformClick())
                 Assert.Contains(shown, Function(m) m.StartsWith("Exception Type"))
                 Assert.True(IO.File.Exists(log))
                 Dim text = IO.File.ReadAllText(log)
                 ' The log entry carries the unregistered marker and the same exception text that
                 ' was shown.
                 Assert.Contains("** UNREGISTERED COPY **", text)
                 Assert.Contains(shown.First(Function(m) m.StartsWith("Exception Type")), text)
             End Sub)
    End Sub
End Class
