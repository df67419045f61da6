''' <summary>
''' Runs a database load test from a window: Start sizes the Testers array and enables a timer, and
''' each tick creates one Tester from the window's current settings and runs it on its own thread.
''' Clients therefore start one by one, a client-shift interval apart, until the requested count is
''' reached. All testers are handed the same running-instances, done-commands and connection text
''' boxes. Stop halts the timer and aborts every started thread, and closing is refused while the
''' running count is not "0".
''' </summary>
Friend Class FormMain
    Inherits System.Windows.Forms.Form

    Dim NextInstance As Integer
    Dim Testers() As Tester

    ''' <summary>
    ''' STAThread is needed because the Windows Forms message loop must run on a single-threaded
    ''' apartment thread.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New FormMain())
    End Sub
    ''' <summary>
    ''' The Elapsed handler has no Handles clause, so it is wired up here, after the designer has
    ''' created timerSched.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent call
        AddHandler timerSched.Elapsed, AddressOf timerSched_Elapsed
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        ' start test
        cmdStart.Enabled = False
        cmdStop.Enabled = True
        NextInstance = 0
        ' ReDim takes an upper bound, so 3 instances gives slots 0 to 3; the tick handler compares
        ' against that bound to know when to stop.
        ReDim Testers(Convert.ToInt32(txtInstances.Text))
        ' Interval is the gap in milliseconds between client starts, and its Validating handler
        ' keeps it above zero.
        timerSched.Interval = Convert.ToInt32(txtClientShift.Text)
        timerSched.Enabled = True
        ' These boxes are handed to every tester, and closing the window checks the running count.
        txtRunningInstances.Text = "0"
        txtDoneCommands.Text = "0"
    End Sub

    Private Sub timerSched_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Each tick starts the next client with the window's settings; a tick that was queued before the
        ' timer stopped starts none.
        If Not timerSched.Enabled Then
            Exit Sub
        End If
        Testers(NextInstance) = New Tester()
        Testers(NextInstance).Instance = NextInstance
        ' The string is built from the boxes at each tick, so edits made during a run reach only
        ' the clients started later.
        Testers(NextInstance).ConnectString = "Data Source=" & txtServer.Text & ";Initial Catalog=" & txtDatabase.Text & ";User ID=" & txtUserID.Text & ";Password=" & txtPassword.Text
        Testers(NextInstance).WaitInterval = Convert.ToInt32(txtInterval.Text)
        Testers(NextInstance).CommandFile = txtCommandFile.Text
        Testers(NextInstance).LogFile = txtLogFile.Text
        ' The controls themselves are passed, not their text, so every client shares the same
        ' status boxes.
        Testers(NextInstance).DBconnection = txtDBconn
        Testers(NextInstance).RunningInstances = txtRunningInstances
        Testers(NextInstance).DoneCommands = txtDoneCommands
        ' Worker keeps the thread so that Stop can abort it.
        Testers(NextInstance).Worker = New System.Threading.Thread(AddressOf Testers(NextInstance).StartTester)
        Testers(NextInstance).Worker.Start()
        NextInstance = NextInstance + 1
        ' The last slot of Testers stays empty: "Client instances" clients are started, then the timer stops.
        If NextInstance >= UBound(Testers) Then
            timerSched.Enabled = False
        End If
    End Sub

    Private Sub txtInterval_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterval.Validating
        Dim Wait As Integer
        If Not Integer.TryParse(txtInterval.Text, Wait) OrElse Wait < 0 Then
            ' Cancelling keeps focus in the box until it holds a whole number that Start can use.
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Zero is rejected as well, because a timer interval must be greater than zero.
    ''' </summary>
    Private Sub txtClientShift_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientShift.Validating
        Dim Shift As Integer
        If Not Integer.TryParse(txtClientShift.Text, Shift) OrElse Shift <= 0 Then
            e.Cancel = True
        End If
    End Sub
    Private Sub txtInstances_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInstances.Validating
        Dim Count As Integer
        If Not Integer.TryParse(txtInstances.Text, Count) OrElse Count < 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        ' The timer is stopped first so no new client starts while threads are aborted; slots
        ' never filled are Nothing and are skipped.
        timerSched.Enabled = False
        Dim v As Tester
        For Each v In Testers
            If Not v Is Nothing AndAlso Not v.Worker Is Nothing Then
                v.Worker.Abort()
            End If
        Next
        cmdStop.Enabled = False
        cmdStart.Enabled = True
        txtDBconn.Text = "False"
    End Sub

    Private Sub FormMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only the exact text "0" lets the window close.
        If txtRunningInstances.Text <> "0" Then
            MessageBox.Show("Wait for the test to finish or stop it before exiting.", "WAIT", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Dim SW As New System.IO.StringWriter()
        SW.WriteLine("To test a connection for the first time, set Client Instances to 1.")
        SW.WriteLine("Press Start to begin the test run.  Let it run to completion, or press Stop.")
        SW.WriteLine("The Command File contains the SQL statements to run against the database.")
        MessageBox.Show(SW.ToString, "HELP", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
