Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as MainForm's Load does, on a database made from the shipped schema, and runs
''' each test on one UI thread, as the program runs on one. Message boxes are read and closed as
''' they open, so no test waits on one.
''' </summary>
Module Harness
    Public Const OwnerName As String = "Test Owner"
    Public Const CarA As String = "20260101080000p"
    Public Const CarB As String = "20260102080000p"
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private started As Boolean

    Public ReadOnly Property ProgramFolder As String
        Get
            Return Path.GetDirectoryName(GetType(AutoFile.MainForm).Assembly.Location)
        End Get
    End Property

    Public ReadOnly Property DatabasePath As String
        Get
            Return Path.Combine(ProgramFolder, "AutoFilePlus.sdf")
        End Get
    End Property

    Public ReadOnly Property Main As AutoFile.MainForm
        Get
            Return AutoFile.My.MyProject.Forms.MainForm
        End Get
    End Property

    Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(AddressOf RunWork)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("The UI thread did not finish the test.")
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub RunWork()
        For Each a As Action In work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>Runs body and returns the text of every message box it showed, each closed as it opened.</summary>
    Function MessagesFrom(ByVal body As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New System.Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           seen.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            body()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Runs body and returns the reason of the close it asked of the main window, refused so the tests keep running.</summary>
    Function CloseReasonFrom(ByVal body As Action) As CloseReason
        Dim reason As CloseReason = CloseReason.None
        Dim keep As FormClosingEventHandler = Sub(s, e)
                                                 reason = e.CloseReason
                                                 e.Cancel = True
                                             End Sub
        AddHandler Main.FormClosing, keep
        Try
            body()
        Finally
            RemoveHandler Main.FormClosing, keep
        End Try
        Return reason
    End Function

    ''' <summary>A new database from the shipped schema with two vehicles, Alpha (CarA) and Bravo (CarB).</summary>
    Sub NewDatabase()
        If File.Exists(DatabasePath) Then File.Delete(DatabasePath)
        Sql(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoFile.sql")))
        Sql("INSERT INTO AutoFileVeh (REC_ID,REC_STATUS,Name,VehID,Odometer) VALUES (0,8,@p0,@p1,@p2)", "Alpha", CarA, 45000)
        Sql("INSERT INTO AutoFileVeh (REC_ID,REC_STATUS,Name,VehID,Odometer) VALUES (0,8,@p0,@p1,@p2)", "Bravo", CarB, 12000)
    End Sub

    Sub Pref(ByVal key As String, ByVal value As String)
        Sql("INSERT INTO AutoFilePrefs (REC_ID,REC_STATUS,[Key],PrefStr) VALUES (0,8,@p0,@p1)", key, value)
    End Sub

    ''' <summary>The start as MainForm's Load runs it; a first run's registry unless keepTrial.</summary>
    Sub Start(Optional ByVal keepTrial As Boolean = False)
        If Not keepTrial Then Registry.CurrentUser.DeleteSubKeyTree("Software\QuareNo\AutoFile", False)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f IsNot Main Then f.Hide()
        Next
        If started Then
            load_main_form()
        Else
            Main.Show()
            Application.DoEvents()
            started = True
        End If
    End Sub

    Sub StartProgram()
        NewDatabase()
        Start()
    End Sub

    ''' <summary>Picks the vehicle by name in the main window's combo, as the user does.</summary>
    Sub SelectVehicle(ByVal name As String)
        Main.cboVehicles.SelectedIndex = Main.cboVehicles.FindStringExact(name)
    End Sub

    Function Sql(ByVal text As String, ParamArray values() As Object) As Integer
        Using c As New SqliteConnection("Data Source=" & DatabasePath), cmd As SqliteCommand = Command(c, text, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Command(ByVal c As SqliteConnection, ByVal text As String, ByVal values() As Object) As SqliteCommand
        c.Open()
        Dim cmd As New SqliteCommand(text, c)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
        Next
        Return cmd
    End Function

    ''' <summary>The rows a query returns, each as its values.</summary>
    Function Rows(ByVal text As String, ParamArray values() As Object) As List(Of Object())
        Dim result As New List(Of Object())
        Using c As New SqliteConnection("Data Source=" & DatabasePath), cmd As SqliteCommand = Command(c, text, values), r = cmd.ExecuteReader()
            While r.Read()
                Dim v(r.FieldCount - 1) As Object
                r.GetValues(v)
                result.Add(v)
            End While
        End Using
        Return result
    End Function

    ''' <summary>The visible cells of a grid's data rows, column by column.</summary>
    Function GridText(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal col As Integer) As List(Of String)
        Dim result As New List(Of String)
        For r As Integer = 1 To grid.Rows.Count - 1
            result.Add(CStr(grid(r, col)))
        Next
        Return result
    End Function
End Module

Module GridHelpers
    ''' <summary>Selects the data row whose cell in col reads text, as a click on it does.</summary>
    Sub SelectRow(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal col As Integer, ByVal text As String)
        grid.Row = GridText(grid, col).IndexOf(text) + 1
        Assert.True(grid.Row > 0, "no row reads " & text)
    End Sub

    Function Items(ByVal combo As ComboBox) As String()
        Return combo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
    End Function
End Module
