Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports Microsoft.Data.Sqlite
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs of STSS, run through FormMain as a user runs them, against the stand-in SQL Server.
Public Class FormMainTests
    Implements IClassFixture(Of StubServer), IDisposable

    Private ReadOnly Server As StubServer
    Private ReadOnly Form As FormMain
    Private ReadOnly CommandFile As String
    Private ReadOnly LogFile As String
    ' Each message box that WatchBoxes closed, with its text.
    Private ReadOnly Boxes As New Dictionary(Of Form, String)
    ''' <summary>
    ''' A Windows Forms timer ticks on this thread and only while messages are pumped, either by
    ''' Pump or by the modal loop of an open message box, so it can close a box that is blocking
    ''' PerformClick or Close.
    ''' </summary>
    Private ReadOnly BoxTimer As New Timer With {.Interval = 100}

    Public Sub New(ByVal server As StubServer)
        Me.Server = server
        CommandFile = Path.Combine(server.Folder, "Commands.txt")
        LogFile = Path.Combine(server.Folder, "StressLog.csv")
        Form = New FormMain()
        Form.txtServer.Text = "localhost," & server.Port
        Form.txtCommandFile.Text = CommandFile
        Form.txtLogFile.Text = LogFile
        Form.txtInterval.Text = "50"
        Form.txtClientShift.Text = "100"
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BoxTimer.Dispose()
        Form.Dispose()
    End Sub

    ' Pumps this thread's messages (the timer's ticks come this way) until done holds or the time passes.
    Private Function Pump(ByVal done As Func(Of Boolean), Optional ByVal milliseconds As Integer = 20000) As Boolean
        ' The final done() lets a condition that came true at the limit still pass; False means
        ' the time ran out, and callers hand that to Assert.True.
        Dim limit As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    ' Closes every message box titled title as it opens and keeps its text in Boxes
    ' (Mono's message box keeps its text in the field msgbox_text).
    Private Sub WatchBoxes(ByVal title As String)
        ' Each test calls WatchBoxes at most once on a fresh instance, so only one handler is ever
        ' attached.
        AddHandler BoxTimer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' A box stays open until its queued Close runs, so a later tick can see it
                    ' again; the key check records each box only once.
                    If box.Text = title AndAlso Not Boxes.ContainsKey(box) Then
                        Boxes(box) = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        ' BeginInvoke queues the Close on the box's own message loop instead of
                        ' closing it from inside the tick.
                        box.BeginInvoke(New MethodInvoker(AddressOf box.Close))
                    End If
                Next
            End Sub
        BoxTimer.Start()
    End Sub

    ' Runs one client of these commands until it has shown its ERROR box and ended; returns the box's text.
    Private Function RunOneClientToItsError(ByVal ParamArray commands As String()) As String
        File.WriteAllLines(CommandFile, commands)
        Form.txtInstances.Text = "1"
        WatchBoxes("ERROR")
        Form.cmdStart.PerformClick()
        ' The three checks together mean the box was shown, the client has ended and the scheduler
        ' will start no other client.
        Assert.True(Pump(Function() Boxes.Count = 1 AndAlso Form.txtRunningInstances.Text = "0" AndAlso Not Form.timerSched.Enabled))
        Return Boxes.Values.Single()
    End Function

    <Fact>
    Public Sub OpensWithTitleIconAndStartEnabled()
        Assert.Equal("STSS - Stress Test SQL Server DB", Form.Text)
        ' The icon of FormMain.resx, not the one that every form has by default
        Assert.NotSame(New Form().Icon, Form.Icon)
        Assert.True(Form.cmdStart.Enabled)
        Assert.False(Form.cmdStop.Enabled)
    End Sub

    <Fact>
    Public Sub StartRunsEachClientAndLogsEachCommand()
        ' Three clients each run the three SQL lines and skip the comment and blank lines, so 9
        ' done commands are expected.
        File.WriteAllLines(CommandFile, {"-- a comment line", "CREATE TABLE IF NOT EXISTS Runs (Client INTEGER)", "", "INSERT INTO Runs VALUES (1)", "UPDATE Runs SET Client = 2 WHERE Client = 1"})
        Form.txtInstances.Text = "3"
        Form.cmdStart.PerformClick()
        Assert.True(Pump(Function() Form.txtDoneCommands.Text = "9" AndAlso Form.txtRunningInstances.Text = "0"))
        Assert.Equal("True", Form.txtDBconn.Text)
        Dim log As String() = File.ReadAllLines(LogFile)
        Assert.Equal("DateTime,Instance,Command,Duration", log(0))
        ' Fields 1 and 2 of each row are Instance and Command; once sorted, they must cover
        ' instances 0 to 2 times commands 1 to 3, each exactly once.
        Dim rows = log.Skip(1).Select(Function(row) String.Join(",", row.Split(","c), 1, 2)).OrderBy(Function(row) row)
        Assert.Equal({"0,1", "0,2", "0,3", "1,1", "1,2", "1,3", "2,1", "2,2", "2,3"}, rows)
        Using db As New SqliteConnection("Data Source=" & Path.Combine(Server.Folder, "Northwind.db"))
            db.Open()
            Dim count As SqliteCommand = db.CreateCommand()
            count.CommandText = "SELECT COUNT(*) FROM Runs WHERE Client = 2"
            ' Each client inserts a row with 1 and then sets every 1 to 2, so three rows end with
            ' Client = 2; SQLite's COUNT comes back as a Long.
            Assert.Equal(3L, count.ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub TicksQueuedBeforeTheTimerStopsStartNoExtraClient()
        File.WriteAllLines(CommandFile, {"SELECT 1"})
        Form.txtInstances.Text = "5"
        ' With a client interval of 1, the sleep below lets more timer ticks queue than there are
        ' clients.
        Form.txtClientShift.Text = "1"
        Form.cmdStart.PerformClick()
        ' More ticks than clients queue while this thread sleeps.
        Threading.Thread.Sleep(100)
        Assert.True(Pump(Function() Not Form.timerSched.Enabled AndAlso Form.txtRunningInstances.Text = "0"))
        ' Exactly 5 done commands from the one-line file means no sixth client started from the
        ' queued ticks.
        Assert.Equal("5", Form.txtDoneCommands.Text)
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsLoginFailedAndCountsTheClientOut()
        Form.txtPassword.Text = "wrong"
        Assert.Contains("Login failed for user 'sa'.", RunOneClientToItsError("SELECT 1"))
        Assert.Equal("False", Form.txtDBconn.Text)
        Assert.Equal("0", Form.txtDoneCommands.Text)
    End Sub

    <Fact>
    Public Sub AFailingCommandShowsItsErrorAndClosesTheConnection()
        Assert.Contains("no such table: Missing", RunOneClientToItsError("SELECT * FROM Missing"))
        ' A closed connection went back to the pool, and clearing the pool ends it.
        SqlClient.SqlConnection.ClearAllPools()
        Assert.True(Pump(Function() Not IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpConnections().Any(Function(tcp) tcp.RemoteEndPoint.Port = Server.Port AndAlso tcp.State = TcpState.Established)))
    End Sub

    <Fact>
    Public Sub StopBeforeTheFirstClientStartsNone()
        File.WriteAllLines(CommandFile, {"SELECT 1"})
        Form.cmdStart.PerformClick()
        Assert.False(Form.cmdStart.Enabled)
        Form.cmdStop.PerformClick()
        Assert.True(Form.cmdStart.Enabled)
        Assert.False(Form.cmdStop.Enabled)
        ' Three client intervals pass and no client starts.
        Pump(Function() False, 300)
        Assert.Equal("0", Form.txtRunningInstances.Text)
        Assert.Equal("0", Form.txtDoneCommands.Text)
        Assert.Equal("False", Form.txtDBconn.Text)
    End Sub

    <Fact>
    Public Sub NumericFieldsRefuseOtherText()
        Assert.True(Form.ValidateChildren())
        For Each field As TextBox In {Form.txtInterval, Form.txtClientShift, Form.txtInstances}
            Dim number As String = field.Text
            field.Text = "ten"
            ' Only one field holds bad text at a time, and it is restored, so each failure comes
            ' from that field alone.
            Assert.False(Form.ValidateChildren())
            field.Text = number
        Next
        Assert.True(Form.ValidateChildren())
    End Sub

    <Fact>
    Public Sub ClosingDuringARunShowsWaitAndStaysOpen()
        ' Setting the running count directly is enough to make closing look like it happens during
        ' a run.
        Form.txtRunningInstances.Text = "1"
        WatchBoxes("WAIT")
        ' Close blocks inside the modal WAIT box until the timer closes it, so the box is already
        ' counted when Close returns.
        Form.Close()
        Assert.Equal(1, Boxes.Count)
        Assert.True(Form.Visible)
        Form.txtRunningInstances.Text = "0"
        Form.Close()
        ' With no client running, Close goes ahead, and a form opened with Show is disposed when
        ' it closes.
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpShowsTheThreeLinesOfAdvice()
        WatchBoxes("HELP")
        Form.cmdHelp.PerformClick()
        Assert.Equal(1, Boxes.Count)
        Assert.Equal(3, Boxes.Values.Single().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.Contains("set Client Instances to 1", Boxes.Values.Single())
    End Sub
End Class
